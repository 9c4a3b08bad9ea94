' Builds an order-balance screen from MySQL tables, exports its first list to an Excel template,
' and routes menu items and buttons to other forms. Load and every buyer change (selecting or
' entering a code, switching server or company) call lod_order, lod_order2 and lod_order3 in that
' order. Each one clears its own ListView and queries through the shared connection con, filtered
' by the buyer code typed or chosen in ComboBox1. Each reader is closed before the next command on
' con runs, because a MySQL connection carries only one open reader at a time. Several handlers
' set shared flags such as rbutn, mkbil, prntt or sale_item just before showing a form, and
' ListView1_DoubleClick copies the chosen row into shared fields before opening its detail form.
Imports MySql.Data.MySqlClient

Partial Public Class prntrec
    Inherits System.Windows.Forms.Form

    'Call procedure to fill info
    Function lod_order()
        ' Fills ListView1 with one row per ordersheet record whose field 3 and field 4 differ,
        ' then adds a blank row and a Total row; all rows have eight cells, matching the eight
        ' headers added in prntrec_Load.
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Dim qry As String
        Dim pending As Double

        ' The list must start empty, because q is used below as the index of the item just added.
        ListView1.Items.Clear()

        Dim ord, tqnty, isuqnty As Double
        ord = 0
        isuqnty = 0
        tqnty = 0
        pending = 0


        ' An empty ComboBox1 lists every buyer; the @buyercode parameter is still added but has no
        ' placeholder to bind to in that query.
        If ComboBox1.Text = "" Then
            qry = "select * from ordersheet"
        Else
            qry = "select * from ordersheet where buyercode=@buyercode"
        End If
        cmd = New MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@buyercode", ComboBox1.Text)
        dr = cmd.ExecuteReader

        ' q starts at 0 and grows only when a row is actually added, so Items(q) always points to
        ' the newest item even when records are skipped.
        Dim q As Integer
        Try
            While dr.Read
                ' Rows with nothing outstanding are skipped, e.g. field 3 = 50 and field 4 = 50
                ' gives 0 and no row, while 100 and 40 gives 60 and a row.
                pending = dr.GetValue(3) - dr.GetValue(4)
                If pending = 0 Then
                    Continue While
                End If
                ' The first column shows the row's buyer code (field 2).
                ListView1.Items.Add(dr.GetString(2))
                ListView1.Items(q).SubItems.Add(dr.GetString(0))
                ListView1.Items(q).SubItems.Add(dr.GetString(1))
                ' Order quantity goes to the "Order Qty" column and into the ord total.
                ListView1.Items(q).SubItems.Add(dr.GetValue(3))
                ord = ord + dr.GetValue(3)
                ' If reading or adding field 4 fails, the catch still puts a cell in the Issued
                ' column, which keeps the later cells under their headers.
                Try
                    ListView1.Items(q).SubItems.Add(dr.GetValue(4))
                    isuqnty = isuqnty + dr.GetValue(4)
                Catch ex As Exception
                    ListView1.Items(q).SubItems.Add("")
                End Try

                ' tqnty adds up the Balance column; with the rows 100/40 and 50/50 above, the
                ' totals end as ord 100, isuqnty 40 and tqnty 60.
                tqnty = tqnty + (dr.GetValue(3) - dr.GetValue(4))
                ListView1.Items(q).SubItems.Add(dr.GetValue(3) - (dr.GetValue(4)))
                ' Field 5 fills the "Unit" column and field 9 the "Delivery Date" column.
                ListView1.Items(q).SubItems.Add(dr.GetString(5))
                ListView1.Items(q).SubItems.Add(dr.GetString(9))
                q = q + 1
            End While
            ' The reader is closed before the summary rows are added, so nothing below depends on
            ' it.
            dr.Close()
            ' A fully blank eight-cell row separates the data from the totals; print_to_excel
            ' copies it as an empty line.
            ListView1.Items.Add("")
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")

            q = q + 1
            ListView1.Items.Add("")
            ListView1.Items(q).SubItems.Add("")
            ' The Total row puts its label under "Order Date" and the three sums under Order Qty,
            ' Issued and Balance.
            ListView1.Items(q).SubItems.Add("Total")
            ListView1.Items(q).SubItems.Add(ord)
            ListView1.Items(q).SubItems.Add(isuqnty)
            ListView1.Items(q).SubItems.Add(tqnty)
            ListView1.Items(q).SubItems.Add("")
            ListView1.Items(q).SubItems.Add("")
        Catch ex As Exception
            dr.Close()
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")

        End Try


    End Function
    ''' <summary>
    ''' Fills ListView2 with one row per distinct order number: the summed sheetdetails quantity as
    ''' Ordered, the number of finishedstock rows as Received, and their difference as Balance.
    ''' </summary>
    Function lod_order2()
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim qry As String
        ListView2.Items.Clear()
        Dim tqnty, ordqnty, nwl As Double
        tqnty = 0
        ordqnty = 0
        nwl = 0
        Dim dt As Date = CDate("01/07/2018")
        Dim q As Integer = 5
        Dim osno As New List(Of String)
        Dim itemcd As New List(Of String)
        Dim dyer As New List(Of String)
        Dim carpbazar3 As New List(Of String)
        Dim len As New List(Of String)
        Dim irt As New List(Of String)
        Dim qty As Integer = 0
        Dim instock As Integer = 1
        Dim tqty, itqty As Integer

        ' The order numbers come from ordersheet, filtered by buyer code in the same way as
        ' lod_order.
        If ComboBox1.Text = "" Then
            qry = "select distinct(osno) from  ordersheet"
        Else
            qry = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        cmd = New MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@buyercode", ComboBox1.Text)
        dr = cmd.ExecuteReader

        ' Every order number is read into osno first, and the reader is closed, because each order
        ' then needs its own queries on con.
        While dr.Read
            osno.Add(dr.GetString(0))
        End While
        dr.Close()
        carpbazar3.Clear()

        ' For each order, three queries run in turn, each reader being closed before the next
        ' command.
        For i As Integer = 0 To osno.Count - 1
            irt.Clear()
            qty = 0
            itqty = 0
            Dim itqty2 As Integer = 0
            qry = "select quantity from  sheetdetails where osno=@osno"
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", osno.Item(i))
            dr = cmd.ExecuteReader
            ' Ordered is the sum of every sheetdetails quantity for the order; each text value is
            ' converted to a number by VB's implicit conversion, e.g. "4" and "6" give 10.
            While dr.Read
                qty = (qty + dr.GetString(0))
            End While
            dr.Close()

            qry = "select distinct(dat),dd from  ordersheet where osno=@osno"
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", osno.Item(i))
            dr = cmd.ExecuteReader
            ' The loop stops after the first Read, so only the first (dat, dd) pair is used even
            ' when the order has several; such a row is expected to exist, because the order
            ' number was itself read from ordersheet.
            While dr.Read
                Exit While
            End While
            Dim dte As String = dr.GetString(0)
            Dim dd As String = dr.GetString(1)
            dr.Close()
            itqty2 = qty
            ' Row i matches osno index i because the list was cleared and exactly one row is added
            ' per order.
            ListView2.Items.Add("")
            ListView2.Items(i).SubItems.Add(osno.Item(i))
            ListView2.Items(i).SubItems.Add(dte)
            ListView2.Items(i).SubItems.Add(itqty2)
            qty = 0

            qry = "select instock from  finishedstock where osno=@osno"
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", osno.Item(i))
            dr = cmd.ExecuteReader
            ' Rows are counted, not instock values summed, so every finishedstock row of the order
            ' adds 1 whatever its instock value.
            While dr.Read()
                qty = (qty + 1)
            End While
            dr.Close()

            itqty = qty
            ListView2.Items(i).SubItems.Add(itqty)
            qty = 0


            ' Balance = ordered minus received; for 10 ordered and 7 finishedstock rows, the row
            ' shows 10, 7 and 3.
            ListView2.Items(i).SubItems.Add(itqty2 - itqty)
            ListView2.Items(i).SubItems.Add("")
            ' Column 6 stays blank, so dd falls under the "Delivery Date" header.
            ListView2.Items(i).SubItems.Add(dd)

            ordqnty = ordqnty + itqty2
            tqnty = tqnty + itqty
            q = q + 1

        Next
    End Function
    ''' <summary>
    ''' Fills ListView3 in the same way as lod_order2, except that the second count covers only
    ''' finishedstock rows with instock = 0, shown under "Packed".
    ''' </summary>
    Function lod_order3()
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim qry As String
        ListView3.Items.Clear()
        Dim tqnty, ordqnty, nwl As Double
        tqnty = 0
        ordqnty = 0
        nwl = 0
        Dim dt As Date = CDate("01/07/2018")
        Dim q As Integer = 5
        Dim osno As New List(Of String)
        Dim itemcd As New List(Of String)
        Dim dyer As New List(Of String)
        Dim carpbazar3 As New List(Of String)
        Dim len As New List(Of String)
        Dim irt As New List(Of String)
        Dim qty As Integer = 0
        Dim instock As Integer = 1
        Dim tqty, itqty As Integer

        If ComboBox1.Text = "" Then
            qry = "select distinct(osno) from  ordersheet"
        Else
            qry = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        cmd = New MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@buyercode", ComboBox1.Text)
        dr = cmd.ExecuteReader

        While dr.Read
            osno.Add(dr.GetString(0))
        End While
        ' The order number list is built once and the reader is closed before the per-order
        ' queries reuse con.
        dr.Close()
        carpbazar3.Clear()

        For i As Integer = 0 To osno.Count - 1
            irt.Clear()
            qty = 0
            itqty = 0
            Dim itqty2 As Integer = 0
            qry = "select quantity from  sheetdetails where osno=@osno"
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", osno.Item(i))
            dr = cmd.ExecuteReader
            While dr.Read
                ' Ordered is the summed sheetdetails quantity for the order, exactly as in
                ' lod_order2.
                qty = (qty + dr.GetString(0))
            End While
            dr.Close()

            qry = "select distinct(dat),dd from  ordersheet where osno=@osno"
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", osno.Item(i))
            dr = cmd.ExecuteReader
            ' Only the first (dat, dd) row is read; its existence follows from the order number
            ' coming from ordersheet.
            While dr.Read
                Exit While
            End While
            Dim dte As String = dr.GetString(0)
            Dim dd As String = dr.GetString(1)
            dr.Close()
            itqty2 = qty
            ' Row i corresponds to osno(i) since the list was cleared and each order adds one row.
            ListView3.Items.Add("")
            ListView3.Items(i).SubItems.Add(osno.Item(i))
            ListView3.Items(i).SubItems.Add(dte)
            ListView3.Items(i).SubItems.Add(itqty2)

            ordqnty = ordqnty + itqty2
            qty = 0

            ' The instock = 0 filter is the only difference from lod_order2: with 10 ordered, 4
            ' finishedstock rows and 3 of them at instock 0, ListView2 shows 4 and 6 while
            ' ListView3 shows 3 and 7.
            qry = "select instock from  finishedstock where osno=@osno and instock = 0 "
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", osno.Item(i))
            dr = cmd.ExecuteReader
            While dr.Read()
                qty = (qty + 1)
            End While
            dr.Close()

            itqty = qty
            ListView3.Items(i).SubItems.Add(itqty)
            qty = 0

            tqnty = tqnty + itqty
            ' Balance here is ordered minus the rows with instock = 0.
            ListView3.Items(i).SubItems.Add(itqty2 - itqty)
            ListView3.Items(i).SubItems.Add("")
            ListView3.Items(i).SubItems.Add(dd)

            q = q + 1

        Next
    End Function

    ''' <summary>
    ''' Copies ListView1, including its blank and Total rows, into the Excel template through Office
    ''' interop, then saves the workbook under a timestamped name.
    ''' </summary>
    Function print_to_excel() As Boolean
        Try
            Dim inti As Integer = 0

            Dim colNo As Integer = 1
            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

            ' Excel is started through COM; the template must exist under the application's
            ' startup folder, or Open throws and the outer catch shows the message.
            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\allorderreportbybuyercode.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")

            ' Excel is made visible, so the user watches the sheet being filled and it stays open
            ' after saving.
            xlApp.Application.Visible = True
            xlWorkSheet.Cells(2, 1) = ""
            xlWorkSheet.Cells(3, 1) = ""
            xlWorkSheet.Cells(4, 1) = ""
            ' Rows 2 to 7 hold the title and print date; the data starts below the header row 8.
            xlWorkSheet.Cells(5, 1) = "All Order Report By Id"
            xlWorkSheet.Cells(6, 1) = ""

            xlWorkSheet.Cells(7, 1) = "Print Date: " & Format(Date.Now, "dd/M/yyyy")

            ' strt_row is kept as text and passed as the row index; it is converted to a number
            ' and back on each step, so 9 becomes 10, 11, and so on.
            Dim strt_row As String = "9"


            ' Only the eighth header is written here; columns 1 to 7 of row 8 are left as the
            ' template has them.
            xlWorkSheet.Cells(8, 8) = "Delivery Date"

            ' Each ListView1 item must have at least eight cells (text plus seven subitems);
            ' lod_order guarantees this for data, blank and Total rows.
            For i As Integer = 0 To ListView1.Items.Count - 1
                xlWorkSheet.Cells(strt_row, 1) = ListView1.Items(i).SubItems(0).Text
                xlWorkSheet.Cells(strt_row, 2) = ListView1.Items(i).SubItems(1).Text
                xlWorkSheet.Cells(strt_row, 3) = ListView1.Items(i).SubItems(2).Text
                xlWorkSheet.Cells(strt_row, 4) = ListView1.Items(i).SubItems(3).Text
                xlWorkSheet.Cells(strt_row, 5) = ListView1.Items(i).SubItems(4).Text
                xlWorkSheet.Cells(strt_row, 6) = ListView1.Items(i).SubItems(5).Text
                xlWorkSheet.Cells(strt_row, 7) = ListView1.Items(i).SubItems(6).Text
                xlWorkSheet.Cells(strt_row, 8) = ListView1.Items(i).SubItems(7).Text

                strt_row = CDbl(strt_row) + 1

            Next

            Try

                ' The file name ends in a day_month_year_hour_minute_second stamp without zero
                ' padding, so saves made in different seconds get different names.
                xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\allorderreportbybuyercode__" + Format(DateTime.Now, "d_M_yyyy_H_m_s"), , , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)

                ' The COM objects are released only after a save attempt; any failure in saving or
                ' releasing is swallowed by the empty catch, with no message.
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
            Catch ex As Exception

            End Try


        Catch ex As Exception
            MsgBox(ex.ToString + "Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")

        End Try
    End Function

    Private Sub Button15_Click_2(sender As Object, e As EventArgs) Handles Button15.Click
        ' Button15 hides Panel6, which Label3_Click shows again.
        Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' Copies the selected ListView1 row into shared fields and then opens a new
    ''' Allorderdetailreport.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' With several rows selected the loop runs for each, so the last selected row's values
        ' win; with none selected the fields keep their earlier values and the form still opens.
        index = Me.ListView1.SelectedIndices
        Dim f As Allorderdetailreport
        For Each indx In index
            bCode = ListView1.Items(indx).Text
            allOsno = ListView1.Items(indx).SubItems(1).Text
            allDate = ListView1.Items(indx).SubItems(2).Text
            ' Column 5 (Balance) is not copied; double-clicking the Total row copies "Total" and
            ' the sums into the same fields.
            allTqnt = ListView1.Items(indx).SubItems(3).Text
            allIsuqnt = ListView1.Items(indx).SubItems(4).Text
            ' allLen receives column 6 (ordersheet field 5) and allDd column 7 (the delivery date).
            allLen = ListView1.Items(indx).SubItems(6).Text
            allDd = ListView1.Items(indx).SubItems(7).Text
        Next
        f = New Allorderdetailreport
        f.Show()
        f.Focus()

    End Sub

    Private Sub ListView1_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles ListView1.DrawSubItem

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Panel6.Visible = True

    End Sub

    ''' <summary>
    ''' Both the menu item and Button13 use the default Map_Details2 instance, unlike Button25,
    ''' which creates a new modal one.
    ''' </summary>
    Private Sub SplitVendorOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SplitVendorOrderToolStripMenuItem.Click, Button13.Click
        ' The flags are set before Map_Details2 is shown; dbtnot is cleared after a Debit Note.
        mkbilFin = False : mkbil = True : dbtnot = False
        Map_Details2.Show()
    End Sub

    Private Sub PurchaseCarpetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PurchaseCarpetToolStripMenuItem.Click
        Purchasecarpet.Show()
    End Sub

    Private Sub SellCarpetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SellCarpetToolStripMenuItem.Click
        PakingList.Show()
    End Sub

    Private Sub OrderMaterialPurchaseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OrderMaterialPurchaseToolStripMenuItem1.Click
        material_ordr_agnst_req.Show()
    End Sub

    Private Sub ReceivePurchaseOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReceivePurchaseOrderToolStripMenuItem.Click
        purchasematerial.Show()
    End Sub

    Private Sub MaterialStockToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialStockToolStripMenuItem.Click, MaterialStockToolStripMenuItem1.Click
        StatementOfMat.Show()
    End Sub

    Private Sub IssueMaterialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IssueMaterialToolStripMenuItem.Click
        Issuematerial2.Show()
    End Sub

    Private Sub ReturnMaterialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReturnMaterialToolStripMenuItem.Click
        DebitCreditMaterials.Show()
    End Sub

    Private Sub IssueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IssueToolStripMenuItem.Click
        ' rbutn is set before DyeingIssueReceive is shown: 0 from the Issue item and from
        ' Button22, 2 from the Receive item.
        rbutn = 0
        DyeingIssueReceive.Show()
    End Sub

    Private Sub ReceiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReceiveToolStripMenuItem.Click
        rbutn = 2
        DyeingIssueReceive.Show()
    End Sub

    Private Sub MaterialSettingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialSettingToolStripMenuItem.Click, MaterialSettingsToolStripMenuItem.Click
        MaterialSetting.Show()
    End Sub

    Private Sub MaterialRequirementsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialRequirementsToolStripMenuItem.Click
        Mat_req_forPO.Show()
    End Sub

    ''' <summary>
    ''' Handlers that use New and ShowDialog open a fresh modal form each time; the Focus call after
    ''' ShowDialog runs only once that dialog has been closed.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click, CreateBuyerToolStripMenuItem.Click
        Dim f As New Buyer
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Dim f As New ordersheet
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim f As New MaterialSetting
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim f As New purchasematerial
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        rbutn = 0
        Dim f As New DyeingIssueReceive
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim f As New Issueorder2
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click, IssueOrderToolStripMenuItem.Click
        Dim f As New issueorderReport
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Dim f As New Issuematerial2
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if code calls it or wires it up.
    ''' </summary>
    Private Sub Button24_Click_1(sender As Object, e As EventArgs)
        Dim f As New printOrderSheet
        f.ShowDialog()
        f.Focus()
    End Sub


    Private Sub Maporder_Click(sender As Object, e As EventArgs) Handles Maporder.Click
        ProcessCommand("Map_Details", Me)
    End Sub

    Private Sub Dreport_Click(sender As Object, e As EventArgs) Handles Dreport.Click
        twistng_dyng_report.Show()
    End Sub

    Private Sub Dlegr_Click(sender As Object, e As EventArgs) Handles Dlegr.Click
        Material_Purchase_and_Issue_Report.Show()
    End Sub

    Private Sub OrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrderToolStripMenuItem.Click
        Map_Details.Show()
    End Sub

    Private Sub ReceiveToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ReceiveToolStripMenuItem1.Click
        Map_Details.Show()
    End Sub

    Private Sub MaterialOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialOrderToolStripMenuItem.Click
        material_ordr_agnst_req.Show()
    End Sub

    Private Sub MaterialPurchaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialPurchaseToolStripMenuItem.Click
        purchasematerial.Show()
    End Sub

    Private Sub MaterialStockToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MaterialStockToolStripMenuItem2.Click
        StatementOfMat.Show()
    End Sub

    Private Sub BuyerOrderPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyerOrderPrintToolStripMenuItem.Click
        printOrderSheet.Show()
    End Sub

    Private Sub IssueOrderPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IssueOrderPrintToolStripMenuItem.Click
        ' prntt is 1 only during the Show call, so code that runs while Issuorder_Prnt is being
        ' shown sees 1, and code running later sees 0.
        prntt = 1
        Issuorder_Prnt.Show()
        prntt = 0
    End Sub

    Private Sub DyeingOrderPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DyeingOrderPrintToolStripMenuItem.Click
        frmDyingIssueReport.Show()
    End Sub

    Private Sub MaterialOrderPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialOrderPrintToolStripMenuItem.Click
        ' sale_item is 24 only during this Show call and 0 afterwards; MaterialPurchasePrint shows
        ' the same form with 0.
        sale_item = 24
        purchase_mat_bill.Show()
        sale_item = 0
    End Sub

    Private Sub MaterialPurchasePrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialPurchasePrintToolStripMenuItem.Click
        sale_item = 0
        purchase_mat_bill.Show()
    End Sub

    Private Sub CarpetBazarPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CarpetBazarPrintToolStripMenuItem.Click, ProductionStatusToolStripMenuItem.Click
        frmProductionStatusReport.Show()
    End Sub

    Private Sub CarpetBazarPrintToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CarpetBazarPrintToolStripMenuItem1.Click
        CarpetReceiptPrint.Show()
    End Sub

    Private Sub CarpetPurchaseBillToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CarpetPurchaseBillToolStripMenuItem.Click
        PurchaseBillForm.Show()
    End Sub

    Private Sub FinishingChallanPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinishingChallanPrintToolStripMenuItem.Click
        finishing_print.Show()
    End Sub

    Private Sub InvoicePrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvoicePrintToolStripMenuItem.Click
        Invice.Show()
    End Sub

    Private Sub LocalInvPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LocalInvPrintToolStripMenuItem.Click
        purchase_mat_bill.Show()
    End Sub

    Private Sub CarpetPurchaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CarpetPurchaseToolStripMenuItem.Click
        StockSummery.Show()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        ' Debit Note mode: only dbtnot is True, and a new modal Map_Details2 is opened, unlike the
        ' shared instance used by SplitVendorOrder.
        mkbilFin = False : mkbil = False : dbtnot = True
        Dim f As New Map_Details2
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Builds the three lists' column headers once, fills ComboBox1 with buyer codes, loads the
    ''' three lists and starts the clock.
    ''' </summary>
    Private Sub prntrec_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetCompanyName()
        ' Eight headers, matching the eight cells each lod_order row has and the eight Excel
        ' columns print_to_excel writes.
        For Each h As String In New String() {"Buyer Code", "Order No", "Order Date", "Order Qty", "Issued", "Balance", "Unit", "Delivery Date"}
            ListView1.Columns.Add(h, 70)
        Next
        For Each h As String In New String() {"", "Order No", "Order Date", "Ordered", "Received", "Balance", "", "Delivery Date"}
            ListView2.Columns.Add(h, 60)
            ' ListView2 and ListView3 get the same headers except that the fifth column reads
            ' "Packed" in ListView3, matching the instock = 0 count of lod_order3.
            ListView3.Columns.Add(If(h = "Received", "Packed", h), 60)
        Next
        ' The buyer codes are read once here; the lists below start unfiltered because ComboBox1
        ' is still empty.
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(bcode) from buyer", con).ExecuteReader
        While dr.Read
            ComboBox1.Items.Add(dr.GetString(0))
        End While
        dr.Close()
        lod_order()
        lod_order2()
        lod_order3()
        ' The timer only updates the clock labels; it does not reload any list.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' HH gives a 24-hour clock; the date shows as day/month/year with padded fields.
        tim.Text = Format(Now, "HH:mm:ss")
        dat.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Reloads all three lists for the current ComboBox1 text; the other handlers call this as the
    ''' single refresh routine.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        lod_order()
        lod_order2()
        lod_order3()
    End Sub

    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        ' Enter refreshes with a typed buyer code that is not a list item, since the lod_order
        ' methods read ComboBox1.Text and not the selection.
        If e.KeyCode = Keys.Enter Then ComboBox1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        print_to_excel()
    End Sub

    ''' <summary>
    ''' Releases one COM wrapper from print_to_excel; any release error is ignored, and Finally
    ''' forces a garbage collection in either case.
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

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        CreateBackup()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BuyersOrderSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyersOrderSheetToolStripMenuItem.Click
        ProcessCommand("ordersheet", Me)
    End Sub

    Private Sub VendorOrderSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VendorOrderSheetToolStripMenuItem.Click, VendorOrderSheetToolStripMenuItem1.Click
        ProcessCommand("VendorOrderSheet", Me)
    End Sub

    Private Sub ReceiveFromVendorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReceiveFromVendorToolStripMenuItem.Click
        Dim f As New recieve
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub CollectionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollectionsToolStripMenuItem.Click
        Dim f As New createCollection
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub ColorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorsToolStripMenuItem.Click
        Dim f As New Edit_Color_Code
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub SizeSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SizeSettingsToolStripMenuItem.Click
        Dim f As New Sizesetting
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub CreateContractorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateContractorToolStripMenuItem.Click
        Dim f As New Contractor
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub CreateFinisherToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateFinisherToolStripMenuItem.Click
        Dim f As New Finisher
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub ItemsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemsToolStripMenuItem.Click
        Dim f As New Creatematerial
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub FinishingsTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinishingsTypeToolStripMenuItem.Click
        Dim f As New Finishingtype0
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim f As New Find_Carpet_Info
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim f As New BarcodePrinter
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim f As New Payment_summery
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim f As New OrderStatus
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim f As New finishingProcess
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub IssueMaterialToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles IssueMaterialToolStripMenuItem1.Click
        Dim f As New Material_report
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub MaterialConsumptionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialConsumptionToolStripMenuItem.Click
        Dim f As New material_consumption
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub AllOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllOrderToolStripMenuItem.Click
        Dim f As New Allorder
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub FinishingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinishingToolStripMenuItem.Click
        Dim f As New frmFinishingOrder
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub ReceiveToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ReceiveToolStripMenuItem2.Click
        Dim f As New Bazar_Regester
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub PersonsReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersonsReportToolStripMenuItem.Click
        Dim f As New MiscPayments
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim f As New dataentry
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub CompleteOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompleteOrderToolStripMenuItem.Click
        Dim f As New Order_Tally
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MsgBox(Label2.Text, MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Asks for the database server; a blank answer or Cancel leaves the connection as it is.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click, ApplicationSettingToolStripMenuItem.Click
        Dim adrs As String = InputBox("Server Address", Me.Text, ServerAddress)
        If adrs = "" Then Exit Sub
        ServerAddress = adrs
        ConnectToDatabase()
        ' After reconnecting, the three lists are reloaded on the new connection with the current
        ' buyer filter.
        ComboBox1_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Switches to the company whose name is typed (one of CompanyNameList), as ConnectToDatabase2
    ''' sets the default one; an unknown name or Cancel leaves the company as it is.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click, CompanyOptionsToolStripMenuItem.Click
        ' The typed name is lower-cased before the exact IndexOf lookup, so it matches only
        ' lower-case entries of CompanyNameList; Cancel returns an empty string and gives -1.
        Dim k As Integer = CompanyNameList.IndexOf(LCase(InputBox("Company Name" & vbCrLf & String.Join(vbCrLf, CompanyNameList), Me.Text, CompanyNam)))
        If k = -1 Then Exit Sub
        ' IsDefaultList, CompanyIDList and CompanyNameList are parallel lists, all read at index
        ' k.
        isdefault = IsDefaultList(k)
        CompanyID = CompanyIDList(k)
        ' The company row is read through mysqlcon, not con; if no row matches, the name, address,
        ' year and contact fields keep their earlier values.
        Dim cmd As New MySqlCommand("select * from company where id=@id", mysqlcon)
        cmd.Parameters.AddWithValue("@id", CompanyID)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            CompanyNam = dr.GetValue(0)
            CompanyAddress1 = dr.GetValue(1)
            ' Fields 0, 1 and 11 are read by position and the rest by column name, so the company
            ' table's column order matters for the first three.
            CompanyYear = dr.GetValue(11)
            compmob = dr("mobile")
            compmail = dr("email")
            compgst = dr("gstno")
        End While
        dr.Close()
        ' When the company's database is missing, SetCompanyDbData2 shows its message and con stays
        ' closed, so the lists are reloaded only on an open connection.
        SetCompanyDbData2()
        If con.State = ConnectionState.Open Then ComboBox1_SelectedIndexChanged(sender, e)
    End Sub
End Class
