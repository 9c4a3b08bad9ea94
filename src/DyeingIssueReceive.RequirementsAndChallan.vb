' Imports MySql.Data.MySqlClient, which supplies the MySqlCommand and MySqlDataReader calls used
' throughout this part of the DyeingIssueReceive form. The form builds a material list in
' ListView2 for the order in cmbordno, either from the order sheet's yarn requirement or from the
' dyngissu issue rows of the order's programme, then takes the quantities already issued off each
' line. Entering a received total in TextBox5 splits that total across the lines by their share of
' the programme. Two Excel exports fill a template workbook: one from ListView1, and one dyer
' challan built from cmbid and cmbchallan. Queries run one after another on the shared connection
' con, and each reader is closed before the next command. Lookups that must run while a reader on
' con is still open use con3 instead.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class DyeingIssueReceive
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Button8 hides this panel and empties cmbid and cmbchallan. Selecting in cmbid refills
    ''' cmbchallan with that dyer's programme numbers.
    ''' </summary>
    Friend WithEvents panelprint As System.Windows.Forms.Panel
    Friend WithEvents cmbchallan As System.Windows.Forms.ComboBox
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' mat_gpno keeps the programme number that load_req found for the order, stored as text. It is
    ''' "0" when no issue row matched.
    ''' </summary>
    Dim osno As String, dat As String, mat_gpno As String

#Region "Requirment"
    ''' <summary>
    ''' Fills ListView2 with one row per material and then turns column 3 into a balance. Column 5
    ''' gets the quantity already issued, and column 3 gets the previous column 3 value minus that
    ''' issued quantity. The columns are item, sub item or color, quantity, balance, shade or
    ''' address, and issued, in both branches.
    ''' </summary>
    Function load_req()
        Dim cmd As New MySqlCommand
        Dim sql As String
        Dim dr As MySqlDataReader = Nothing
        ' RadioButton1 takes the requirement from the order sheet through LoadSlipData. Any other
        ' choice, RadioButton5 among them, lists the dyngissu rows of the order's programme.
        If RadioButton1.Checked Then
            lblosno.Text = "Order No. " & cmbordno.Text
            Label7.Text = "Materiel Requirment  For OSNO " & cmbordno.Text

            LoadSlipData()
        Else
            ListView2.Items.Clear()
            Dim gpno As Integer = 0
            TextBox5.Focus()

            'gp no
            sql = "select distinct(gpno) from dyngissu where address=@address"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@address", cmbordno.Text)
            dr = cmd.ExecuteReader
            ' Only the first programme number is used; Exit While leaves the loop after one row.
            ' With no rows gpno stays 0, and the next query then looks for programme "0".
            While dr.Read
                ' GetString returns text that is converted into the Integer gpno, so a programme
                ' number that is not numeric throws here. No Try surrounds this step.
                gpno = dr.GetString(0)
                Exit While
            End While
            dr.Close()
            mat_gpno = gpno
            ' item & so
            sql = "select item,color,quantity,address from dyngissu where address=@address and gpno=@gpno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@address", cmbordno.Text)
            cmd.Parameters.AddWithValue("@gpno", CStr(gpno))
            dr = cmd.ExecuteReader

            Dim k As Integer = 0
            While dr.Read
                ListView2.Items.Add(dr.GetString(0))
                ListView2.Items(k).SubItems.Add(dr.GetString(1))
                ListView2.Items(k).SubItems.Add(dr.GetString(2))
                ' Columns 3 and 5 start at 0 in this branch. As a result, the balance pass below
                ' ends with column 3 equal to minus the issued quantity.
                ListView2.Items(k).SubItems.Add(0)
                ListView2.Items(k).SubItems.Add(dr.GetString(3))
                ListView2.Items(k).SubItems.Add(0) 'issue quantity
                k = k + 1
            End While
            dr.Close()
        End If
        Dim issue_qnt_sum As Decimal
        Label7.Text = "Iss.Qnty"
        Dim req_qty_issue As Decimal = 0

        issue_qnt_sum = 0
        Dim j As Integer = 0
        ' For each row, the quantity already issued is summed from dyngissu by item, color, order
        ' and address. The address comes from column 4, so in the RadioButton1 branch the dye
        ' shade is used as the address.
        For j = 0 To ListView2.Items.Count - 1
            ' If column 3 is not numeric, the conversion throws before anything is assigned.
            ' req_qty_issue stays 0, no query runs, and the row ends as 0.000 issued and 0.000
            ' balance.
            Try
                req_qty_issue = ListView2.Items(j).SubItems(3).Text
                ' issue qty sum
                sql = "select quantity,dyrname,osno from dyngissu where item=@item and color=@color And osno=@osno and address=@address "
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@item", ListView2.Items(j).Text)
                cmd.Parameters.AddWithValue("@color", ListView2.Items(j).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
                cmd.Parameters.AddWithValue("@address", ListView2.Items(j).SubItems(4).Text)
                dr = cmd.ExecuteReader
                Do While dr.Read
                    ' Each row's quantity text is converted to Decimal as it is added.
                    issue_qnt_sum = issue_qnt_sum + dr.GetString(0)
                Loop
                Try
                    dr.Close()
                Catch ex As Exception
                End Try

                ' issue qty sum end
            Catch ex As Exception
                Try
                    dr.Close()
                Catch ex1 As Exception
                End Try

            End Try
            ' Example: a requirement of 12.500 with issue rows of 3 and 2.25 gives column 5
            ' "5.250" and column 3 "7.250". If a query fails partway, the sum read so far is still
            ' written.
            ListView2.Items(j).SubItems(5).Text = Format(issue_qnt_sum, "0.000")
            ListView2.Items(j).SubItems(3).Text = Format(req_qty_issue - issue_qnt_sum, "0.000")
            ' Both totals are reset here because they are declared outside the loop. Without the
            ' reset they would carry over into the next row.
            issue_qnt_sum = 0
            req_qty_issue = 0
        Next
    End Function
    ''' <summary>
    ''' Yarn requirement of order cmbordno: for each sheetdetails line the materialsetting2 rows of
    ''' its quality and design, quantity per unit area times the line's area (calculateArea in the
    ''' order's unit, ordersheet.len) times its pieces, summed per material, sub material and dye
    ''' shade (make_color). Column 2 and 3 get the requirement, 4 the shade, 5 "0"; qnty_wast the
    ''' same sums with the wastage added, len the unit.
    ''' </summary>
    Sub LoadSlipData()
        ListView2.Items.Clear()
        qnty_wast = New List(Of String)
        len = New List(Of String)
        Dim unit As String = ""
        ' If ordersheet has several rows for the order, the unit from the last row read is kept.
        Dim cmd As New MySqlCommand("select len from ordersheet where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            unit = Trim(dr.GetString(0))
        End While
        dr.Close()
        ' Each sheet line is collected into lists first. Its reader must be closed before
        ' materialsetting2 can be queried on the same connection.
        Dim qualities As New List(Of String), designs As New List(Of String), areas As New List(Of Decimal)
        cmd = New MySqlCommand("select quality,design,siz,quantity from sheetdetails where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            ' calculateArea leaves its result in the shared field cAREA. Resetting cAREA to 0
            ' first means a size that the call does not set counts as zero area rather than the
            ' previous line's area.
            cAREA = 0
            calculateArea(dr.GetString(2), unit)
            qualities.Add(dr.GetString(0))
            designs.Add(dr.GetString(1))
            areas.Add(cAREA * dr.GetValue(3))
        End While
        dr.Close()
        Dim names As New List(Of String), req As New List(Of Decimal), wast As New List(Of Decimal)
        For n As Integer = 0 To qualities.Count - 1
            cmd = New MySqlCommand("select material,submaterial,make_color,quantity,wastage from materialsetting2 where quality=@quality and design=@design", con)
            cmd.Parameters.AddWithValue("@quality", qualities(n))
            cmd.Parameters.AddWithValue("@design", designs(n))
            dr = cmd.ExecuteReader
            While dr.Read
                ' The key joins material, sub material and shade with tabs. It is split back apart
                ' below, so a shared material from different designs or lines adds into one row.
                Dim name As String = dr.GetString(0) & vbTab & dr.GetString(1) & vbTab & dr.GetString(2)
                If Not names.Contains(name) Then
                    names.Add(name)
                    req.Add(0)
                    wast.Add(0)
                End If
                ' Example: a quantity of 0.2 and wastage of 0.02 on a line of area 10 with 3
                ' pieces (areas 30) adds 6 to req and 6.6 to wast.
                req(names.IndexOf(name)) += dr.GetValue(3) * areas(n)
                wast(names.IndexOf(name)) += (dr.GetValue(3) + dr.GetValue(4)) * areas(n)
            End While
            dr.Close()
        Next
        For n As Integer = 0 To names.Count - 1
            Dim row As ListViewItem = ListView2.Items.Add(names(n).Split(vbTab)(0))
            row.SubItems.Add(names(n).Split(vbTab)(1))
            row.SubItems.Add(Format(req(n), "0.000"))
            row.SubItems.Add(Format(req(n), "0.000"))
            row.SubItems.Add(names(n).Split(vbTab)(2))
            row.SubItems.Add("0")
            ' qnty_wast and len are filled in step with the ListView2 rows, so index n in each
            ' list belongs to row n.
            qnty_wast.Add(Format(wast(n), "0.000"))
            len.Add(unit)
        Next
    End Sub

    Private Sub cmbordno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbordno.KeyDown
        ' The list reloads only when RadioButton1 or RadioButton5 is selected.
        If e.KeyCode = Keys.Enter Then
            If RadioButton1.Checked Or RadioButton5.Checked Then

                ' load_req picks its branch only by RadioButton1. With RadioButton5 it therefore
                ' lists issue rows, not the order requirement.
                load_req()
                txtrecqnt.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns this line's proportional share of the amount typed in TextBox5. The share is
    ''' weighted by the line's quantity within the whole programme (gpno in cmbprogm).
    ''' </summary>
    Function rec_qnty_share(ByVal num As Decimal)
        Dim cmd As New MySqlCommand
        Dim totqnt As Decimal, stockin As Decimal
        Dim recvt As Decimal
        Dim sql As String
        Dim dr As MySqlDataReader
        Dim tot_qnt As Decimal
        tot_qnt = 0
        stockin = 0
        recvt = 0
        totqnt = 0

        sql = "select quantity  from dyngissu where gpno=@gpno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@gpno", cmbprogm.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            ' This is the total quantity issued on the programme in cmbprogm.
            tot_qnt = tot_qnt + dr.GetString(0)

        End While
        dr.Close()
        ' recvt is num's percentage of the programme total, and the next two steps apply that
        ' percentage to TextBox5. Example: a total of 200, num 50 and TextBox5 80 give 25 and then
        ' 20. A programme with no rows leaves tot_qnt 0, and the Decimal division throws.
        recvt = (num * 100) / tot_qnt
        totqnt = TextBox5.Text 'totsp
        stockin = (recvt * totqnt) / 100

        Return stockin

    End Function


    Private Sub cmbordno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbordno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' On Enter with RadioButton2 selected, the received quantity in TextBox5 is split across all
    ''' ListView2 lines in proportion to their issued quantities (column 3), which the shares replace.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then

            If RadioButton2.Checked Then
                If TextBox5.Text <> "" Then

                    Dim stocksp As Decimal
                    stocksp = 0
                    Dim j As Integer = 0
                    For j = 0 To ListView2.Items.Count - 1
                        ' Each call queries the programme total again. The shares add up to
                        ' TextBox5 only when column 3 sums to that programme total.
                        stocksp = (rec_qnty_share(ListView2.Items(j).SubItems(3).Text))
                        ' Format returns text that is stored back into the Decimal, so each share
                        ' is rounded to three decimals before it replaces column 3.
                        stocksp = Format(stocksp, "0.000")
                        ListView2.Items(j).SubItems(3).Text = stocksp
                        stocksp = 0
                    Next

                End If
            End If
        End If

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Uses the default instance of frmDyingIssueReport, so a report window that is already
        ' open is focused rather than opened a second time.
        If frmDyingIssueReport.Visible = True Then
            frmDyingIssueReport.Focus()
        Else
            frmDyingIssueReport.Show()
        End If

    End Sub


    ''' <summary>
    ''' Copies the rows of ListView1, not ListView2, into the twisting template from row 10 down, in
    ''' columns B to E. The workbook is left open and visible in Excel.
    ''' </summary>
    Function print() As Boolean
        Try
            Dim xlApp As Excel.Application
            Dim xlWorkBook As Excel.Workbook
            Dim xlWorkSheet As Excel.Worksheet

            Dim stockin As Double
            Dim lno As Integer
            xlApp = New Excel.ApplicationClass
            xlWorkBook = xlApp.Workbooks.Open((System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\Mat_twst_report.xls"))
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")
            xlApp.Application.Visible = True

            lno = 10
            Dim i As Integer = 0
            stockin = 0
            For i = 0 To ListView1.Items.Count - 1
                ' The leading space is written in front of the first column's text.
                xlWorkSheet.Cells(lno, 2) = " " & ListView1.Items(i).Text
                xlWorkSheet.Cells(lno, 3) = ListView1.Items(i).SubItems(1).Text
                xlWorkSheet.Cells(lno, 4) = ListView1.Items(i).SubItems(2).Text
                xlWorkSheet.Cells(lno, 5) = ListView1.Items(i).SubItems(3).Text
                lno = lno + 1
            Next
            Try
                ' The file name is timestamped to the minute, so a second save within the same
                ' minute uses the same name. Any failure while saving or releasing the objects is
                ' ignored.
                xlWorkBook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\ Mat_Req_" & Format(DateTime.Now, "d_M_yyyy H_m"))

                ' releaseObject frees the form's references to Excel. The application window stays
                ' open for the user.
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
            Catch ex As Exception
            End Try

        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function

#End Region 'set Req. 
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        loadChallan()
    End Sub
    ''' <summary>
    ''' Lists the distinct programme numbers (gpno) issued to the dyer named in cmbid. These become
    ''' the challan choices for print_dyer_challan.
    ''' </summary>
    Function loadChallan() As Boolean
        cmbchallan.Items.Clear()
        Dim sql As String
        sql = "select distinct(gpno) from dyngissu where dyrname=@dyrname"

        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                cmbchallan.Items.Add(dr.GetString(0))

                ' Items is cleared on each reload, but the auto-complete list is not. Its entries
                ' build up across selections.
                cmbchallan.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While

            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
    End Function

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        cmbid.Items.Clear()
        cmbchallan.Items.Clear()
        panelprint.Visible = False
    End Sub



    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        print_dyer_challan()
    End Sub
    ''' <summary>
    ''' Builds a dyer challan in the twisting template. The header holds the dyer, the programme,
    ''' the dates, the order, the production manager and the order's designs. The lines list each
    ''' issued item with its codes and quantity, followed by a total and per-item subtotals.
    ''' </summary>
    Function print_dyer_challan() As Boolean
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim dr1 As MySqlDataReader = Nothing
            Dim gp1 As String
            Dim xlApp As Excel.Application
            Dim xlWorkBook As Excel.Workbook
            Dim xlWorkSheet As Excel.Worksheet


            xlApp = New Excel.ApplicationClass
            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_twst_report.xls")  'Twisting
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")
            xlWorkSheet.Cells(4, 2) = cmbid.Text
            xlWorkSheet.Cells(5, 2) = cmbchallan.Text

            Dim sql As String
            Dim cmd As New MySqlCommand

            sql = "select dat,delvdat,osno,remarks from dyngissu where dyrname=@dyrname and gpno=@gpno"

            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchallan.Text)
            dr = cmd.ExecuteReader
            ' If several rows match, the header shows values from the last row read. gp1 takes
            ' that row's osno, or stays Nothing when there are no rows.
            While dr.Read
                xlWorkSheet.Cells(4, 7) = dr.GetString(0)
                xlWorkSheet.Cells(5, 7) = dr.GetString(1)
                xlWorkSheet.Cells(6, 7) = dr.GetString(2)
                gp1 = dr.GetString(2)
            End While
            dr.Close()
            xlWorkSheet.Cells(7, 6) = "DEPARTMENT"

            Try

                ' The first production manager found for the order goes into G7, next to the
                ' DEPARTMENT label.
                sql = "select distinct(productionmmanager) from orderoptions where osno=@osno  "
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", gp1)
                dr = cmd.ExecuteReader
                While dr.Read
                    xlWorkSheet.Cells(7, 7) = dr.GetString(0)
                    Exit While
                End While
                dr.Close()

            Catch ex As Exception
                dr.Close()
            End Try

            Dim k As Integer = 10
            Try

                ' Designs are written down column A from row 10. The issue lines below also start
                ' at row 10 but use columns B to H, so the two lists share rows.
                sql = "select distinct(design) from sheetdetails where osno=@osno  "
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", gp1)
                dr = cmd.ExecuteReader
                While dr.Read
                    xlWorkSheet.Cells(k, 1) = dr.GetString(0)
                    k = k + 1
                End While
                dr.Close()

            Catch ex As Exception
                dr.Close()
            End Try
            k = 10
            sql = "select item,color,quantity,address,remarks from dyngissu where dyrname=@dyrname and gpno=@gpno Order by address "
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchallan.Text)
            dr = cmd.ExecuteReader

            Dim l1 As New List(Of String)
            Dim m1 As New List(Of String)

            Dim qty As New List(Of Decimal)

            Dim total As Decimal = 0
            While dr.Read
                ' The reader on con is still open here, so each code lookup uses con3, which is
                ' opened and closed for every line. If several codes match, the last one written
                ' is the one that stays in the cell.
                Try
                    'code
                    con3.Open()
                    sql = "select distinct(code) from color_code where color=@color  "
                    cmd = New MySqlCommand(sql, con3)
                    ' The address value is the key into color_code, and the code goes in column B.
                    ' Item and color are then looked up in materials as material and sub material.
                    cmd.Parameters.AddWithValue("@color", dr.GetString(3))
                    dr1 = cmd.ExecuteReader
                    While dr1.Read
                        xlWorkSheet.Cells(k, 2) = dr1.GetString(0)
                    End While
                    dr1.Close()
                    con3.Close()

                Catch ex As Exception
                    dr1.Close()
                    con3.Close()
                End Try
                xlWorkSheet.Cells(k, 3) = dr.GetString(3)
                xlWorkSheet.Cells(k, 4) = dr.GetString(0)
                xlWorkSheet.Cells(k, 5) = dr.GetString(1)

                ' item code
                Try
                    con3.Open()
                    'code
                    sql = "select distinct(code) from materials where material=@material  and submaterial=@submaterial  "
                    cmd = New MySqlCommand(sql, con3)
                    cmd.Parameters.AddWithValue("@material", dr.GetString(0))
                    cmd.Parameters.AddWithValue("@submaterial", dr.GetString(1))
                    dr1 = cmd.ExecuteReader
                    While dr1.Read
                        xlWorkSheet.Cells(k, 6) = dr1.GetString(0)
                    End While
                    dr1.Close()
                    con3.Close()
                Catch ex As Exception
                    dr1.Close()
                    con3.Close()
                End Try

                'end code
                xlWorkSheet.Cells(k, 7) = dr.GetString(2)
                xlWorkSheet.Cells(k, 8) = dr.GetString(4)
                l1.Add(dr.GetString(0))
                m1.Add(dr.GetString(1))
                qty.Add(dr.GetString(2))
                ' The line total adds up the quantity column exactly as it was read, before any
                ' grouping.
                total = total + dr.GetString(2)
                k = k + 1
            End While


            xlWorkSheet.Cells(k, 3) = "Total:"

            xlWorkSheet.Cells(k, 7) = Format((total * 1), "0.000")
            k = k + 1


            dr.Close()


            Dim itm As New List(Of String)
            Dim sub1 As New List(Of String)
            Dim qty1 As New List(Of Decimal)
            Dim total1 As Decimal = 0
            Dim del As Boolean = False
            Dim i1, j1 As Integer
            Dim grand_total As Decimal = 0
            ' This loop groups the lines by their item and color pair in the order each pair first
            ' appears, and sums the quantity for each pair. Example: (A,X,5), (B,Y,2) and (A,X,3)
            ' give A/X 8 and B/Y 2.
            For i1 = 0 To l1.Count - 1
                If i1 = 0 Then
                    itm.Add(l1(i1))
                    sub1.Add(m1(i1))
                    For j1 = 0 To qty.Count - 1
                        If l1(i1) = l1(j1) And m1(i1) = m1(j1) Then
                            total1 = total1 + qty(j1)
                        End If
                    Next
                    qty1.Add(total1)
                Else

                    For j1 = 0 To itm.Count - 1
                        ' del marks a pair that is already grouped. It is reset after each line so
                        ' that the next line is checked fresh.
                        If itm(j1) = l1(i1) And sub1(j1) = m1(i1) Then
                            del = True
                        End If

                    Next
                    If del = False Then
                        For j1 = 0 To qty.Count - 1
                            If l1(i1) = l1(j1) And m1(i1) = m1(j1) Then
                                total1 = total1 + qty(j1)
                            End If
                        Next
                        itm.Add(l1(i1))
                        sub1.Add(m1(i1))
                        qty1.Add(total1)
                    End If
                End If
                del = False
                total1 = 0
            Next

            xlWorkSheet.Cells(k, 1) = "-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------"
            k = k + 1
            grand_total = 0
            For i1 = 0 To itm.Count - 1
                xlWorkSheet.Cells(k, 1) = "Total"
                ' The leading apostrophe makes Excel store the item and color as text, not as
                ' numbers or dates.
                xlWorkSheet.Cells(k, 2) = "'" & itm(i1)
                xlWorkSheet.Cells(k, 3) = "'" & sub1(i1)
                xlWorkSheet.Cells(k, 4) = qty1(i1)
                grand_total += qty1(i1)
                k = k + 1
            Next
            xlWorkSheet.Cells(k, 3) = "-----------------------------------------------------------------------------------------------------------------------------"
            k = k + 1
            xlWorkSheet.Cells(k, 3) = "Grand Total:"
            ' The grand total adds the grouped subtotals, so it equals the line total written
            ' earlier.
            xlWorkSheet.Cells(k, 4) = Format((grand_total * 1), "0.000")
            xlApp.Visible = True

            Try
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Mat_twst_report_" & Format(DateTime.Now, "d_M_yyyy H_m"))

                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Only the main reader is closed here. A con3 reader that is still open is closed only
            ' by the inner handlers.
            If dr IsNot Nothing Then dr.Close()
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Checking CheckBox1 disables the item, sub item and received quantity inputs, and
        ' clearing it enables them again.
        If CheckBox1.Checked = True Then
            cmbitm.Enabled = False
            cmbsubitm.Enabled = False
            txtrecqnt.Enabled = False

        Else
            cmbitm.Enabled = True
            cmbsubitm.Enabled = True
            txtrecqnt.Enabled = True
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        checkedchg()
    End Sub
End Class
