Imports System.IO

Public Class ReceivingTests

    ''' <summary>Weaver T8W with slip T8/1 on order T8OS: 5 pieces of Q8/D8/C8 5x8 (sheet line 1, bales 1-5).</summary>
    Private Sub Issued()
        ' Issued is the base for every test in this class, including those run through Ordered and
        ' Tally, so each starts from the same rows. All rows a T8 test can leave behind are
        ' deleted first and then recreated, so a test does not depend on which tests ran before
        ' it.
        Start()
        ' Rows are keyed by the weaver id here. This also clears the issued and credited yarn that
        ' the tally tests insert, so a second pass of their loops does not count it twice.
        For Each t In {"issueorder", "isudetails", "isumasterrate", "recieved", "recieved_ret", "issuedmaterial", "creditmaterial"}
            Sql("delete from " & t & " where id = @p0", "T8W")
        Next
        ' Both T8OS and T8OS2 are cleared. T8OS2 is the order that the no-issue-order tests create
        ' on save, and it is also the second order of the two-order challan test.
        For Each t In {"sheetdetails", "ordersheet", "orderoptions", "rawstock", "finishingstock", "finishedstock"}
            Sql("delete from " & t & " where osno in (@p0, @p1)", "T8OS", "T8OS2")
        Next
        Sql("delete from contractor where cid = 'T8W'")
        ' In LIKE, "_" matches exactly one character, so '8300_' removes the numbers 83001 to
        ' 83003 typed by the no-issue-order tests. 'T8 %' removes every number built by Received
        ' or by the receive form.
        Sql("delete from carpetno where carpetno like 'T8 %' or carpetno like '8300_'")
        Sql("insert into contractor (cid, nam, street, city) values ('T8W', 'Weaver Eight', 'Loom Lane', 'Mirzapur')")
        ' The insert has no column list, so the values must stay in the table's column order. They
        ' are 5 pieces, line '1', slip T8/1, unit 'F' and bales '1' to '5'.
        Sql("insert into issueorder values ('T8W', 'T8OS', '01/04/2026', 5, '1', 'T8/1', 'F', '1', '5', '30/04/2026', '5x8', '5x8', 'Weaving', '', '')")
        Sql("insert into isudetails values ('T8W', 'T8OS', 'T8/1', 'Q8', 'D8', 'C8', '1', '100', '0')")
        Sql("insert into isumasterrate values ('T8W', 'T8OS', 'T8/1', '100', '0', '5', 'Q8', 'D8', '5x8')")
        ' recqnty starts at 0. Received adds to it, so the first receipt of 2 pieces leaves it at
        ' 2.
        Sql("insert into sheetdetails (osno, siz, design, shape, color, quantity, isueqnty, tno, startbale, endbale, recqnty, quality) values ('T8OS', '5x8', 'D8', 'Rect', 'C8', 5, 5, 1, '1', '5', 0, 'Q8')")
    End Sub

    ''' <summary>A saved receipt of the given pieces under a challan (recieved row, raw stock, carpet numbers).</summary>
    Private Sub Received(challan As String, first As Integer, qty As Integer)
        ' The bale range is the code and first number joined to the code and last number, both
        ' inclusive. For example, first 201 and qty 2 give "T8 201-T8 202".
        Sql("insert into recieved values ('T8W', 'T8OS', 'T8/1', @p0, '1', '30/04/2026', @p1, @p2, 0, '---', 0, '5x8', '05/04/2026', 'F', 1, 0)",
            "T8 " & first & "-T8 " & (first + qty - 1), challan, qty)
        ' One raw-stock row and one carpet-number row are written per piece. The delete and return
        ' tests can then count them back down.
        For n = first To first + qty - 1
            Sql("insert into rawstock values ('T8OS', @p0, 'Q8', 'D8', '5x8', 'C8', 'Rect', 1, 'F', 'No', '', '05/04/2026', '1')", "T8 " & n)
            Sql("insert into carpetno values (@p0)", "T8 " & n)
        Next
        Sql("update sheetdetails set recqnty = recqnty + @p0 where osno = 'T8OS'", qty)
    End Sub

    Private Function Opened() As recieve
        ' Show raises the form's Load event, so whatever the form fills on loading is in place
        ' before the test touches its controls.
        Dim f As New recieve
        f.Show()
        Return f
    End Function

    ''' <summary>The challan's rows in ListView1, as Enter in the challan box loads them; the first is selected and ticked.</summary>
    Private Function Challan(f As recieve, no As String) As ListViewItem
        f.txtChallanNo.Text = no
        ' Pressing Enter in the challan box is what loads the challan's rows. Setting the text
        ' alone is not enough.
        Fire(f.txtChallanNo, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' Only the first row is selected and ticked. Tests that act on other rows select or tick
        ' them after this call. Items(0) throws if the challan loaded no rows.
        f.ListView1.Items(0).Selected = True
        f.ListView1.Items(0).Checked = True
        Return f.ListView1.Items(0)
    End Function

    Private Function Report(prefix As String) As String
        ' Reports are read from the XL_report folder under the application's startup folder.
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        ' Files with the prefix build up from run to run, so the newest by last write time is
        ' taken to be the one just written. Last throws if no file matches.
        Return File.ReadAllText(Directory.GetFiles(dir, prefix & "*").OrderBy(Function(x) File.GetLastWriteTime(x)).Last())
    End Function

    <Fact>
    Public Sub ReceivesCarpetsAgainstASlip()
        Issued()
        Dim f = Opened()
        ' The weaver must be selected in listID before the double-click, which lists the weaver's
        ' slips in listOrdersheet.
        f.listID.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T8W").Selected = True
        Fire(f.listID, "DoubleClick")
        ' Columns 1 to 3 of the first slip row show the slip number, the order and the 5 pieces
        ' issued.
        Assert.Equal({"T8/1", "T8OS", "5"}, {f.listOrdersheet.Items(0).SubItems(1).Text, f.listOrdersheet.Items(0).SubItems(2).Text, f.listOrdersheet.Items(0).SubItems(3).Text})
        f.listOrdersheet.Items(0).Selected = True
        Fire(f.listOrdersheet, "DoubleClick")
        ' Choosing the order in txtOrderSheet fills ListView1 with the slip's lines. The first
        ' column of the line shows its 5 pieces.
        f.txtOrderSheet.SelectedIndex = 0
        Assert.Equal("5", f.ListView1.Items(0).Text)
        f.ListView1.Items(0).Selected = True
        f.txtQnty.Text = "2"
        f.txtcod2.Text = "T8"
        ' The numbers are built from the code and start number typed here. With 2 pieces from 101,
        ' the pieces become "T8 101" and "T8 102".
        f.txtcno2.Text = "101"
        Fire(f.Button1, "Click")
        f.txtChallanNo.Text = "T8CH1"
        ' btnRecieve asks for confirmation before saving, and the test answers Yes.
        Run(Sub() Fire(f.btnRecieve, "Click"), DialogResult.Yes)
        Dim r = Sql("select quantity, baleno, slipno, tno from recieved where challan = 'T8CH1'")
        Assert.Equal({"2", "T8 101-T8 102", "T8/1", "1"}, r.Rows(0).ItemArray.Select(Function(x) x.ToString()))
        Assert.Equal(2, Sql("select * from rawstock where baleno in ('T8 101', 'T8 102') and instock = 1").Rows.Count)
        Assert.Equal(2, Sql("select * from carpetno where carpetno in ('T8 101', 'T8 102')").Rows.Count)
        ' recqnty comes back as a Double, so the expected value is 2.0 rather than the integer 2.
        Assert.Equal(2.0, Sql("select recqnty from sheetdetails where osno = 'T8OS'").Rows(0)(0))
        ' After a successful save the form closes itself.
        Assert.True(f.IsDisposed)
    End Sub

    ' The slip's two lines listed, both selected, to be added with the given quantity each.
    Private Function TwoLinesSelected(qnty As String) As recieve
        Issued()
        Sql("insert into issueorder values ('T8W', 'T8OS', '01/04/2026', 3, '2', 'T8/1', 'F', '6', '8', '30/04/2026', '5x8', '5x8', 'Weaving', '', '')")
        Sql("insert into isudetails values ('T8W', 'T8OS', 'T8/1', 'Q8', 'D9', 'C8', '2', '100', '0')")
        Sql("insert into sheetdetails (osno, siz, design, shape, color, quantity, isueqnty, tno, startbale, endbale, recqnty, quality) values ('T8OS', '5x8', 'D9', 'Rect', 'C8', 3, 3, 2, '6', '8', 0, 'Q8')")
        Dim f = Opened()
        f.listID.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T8W").Selected = True
        Fire(f.listID, "DoubleClick")
        f.listOrdersheet.Items(0).Selected = True
        Fire(f.listOrdersheet, "DoubleClick")
        f.txtOrderSheet.SelectedIndex = 0
        ' There is one ListView1 row per sheet line issued on the slip.
        Assert.Equal(2, f.ListView1.Items.Count)
        f.ListView1.Items(0).Selected = True
        f.ListView1.Items(1).Selected = True
        f.txtQnty.Text = qnty
        Return f
    End Function

    <Fact>
    Public Sub AddingTwoSelectedLinesMovesBothToTheReceiveList()
        Dim f = TwoLinesSelected("1")
        f.txtcod2.Text = "T8"
        f.txtcno2.Text = "101"
        Fire(f.Button1, "Click")
        ' Button1 moves every selected row, not only the first. ListView2 gains two rows and
        ' ListView1 is left empty.
        Assert.Equal({2, 0}, {f.ListView2.Items.Count, f.ListView1.Items.Count})
        f.Close()
    End Sub

    <Fact>
    Public Sub TwoSelectedLinesGetConsecutiveCarpetNumbers()
        Dim f = TwoLinesSelected("2")
        f.txtcod2.Text = "T8"
        f.txtcno2.Text = "101"
        Fire(f.Button1, "Click")
        ' Numbering carries on from one row to the next. Row 1 gets 101 to 102 and row 2 gets 103
        ' to 104.
        Assert.Equal({"T8 101-T8 102", "T8 103-T8 104"}, f.ListView2.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(1).Text))
        ' After numbering, the box holds the next free number, 105, ready for another add.
        Assert.Equal("105", f.txtcno2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub BulkWeightOfASlipsOnlyLineGoesWholeToIt()
        Issued()
        Dim f = Opened()
        f.listID.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T8W").Selected = True
        Fire(f.listID, "DoubleClick")
        f.listOrdersheet.Items(0).Selected = True
        Fire(f.listOrdersheet, "DoubleClick")
        f.txtOrderSheet.SelectedIndex = 0
        ' RadioButton2 is checked before the weight is typed, so the typed weight is treated as
        ' one bulk weight for the selected lines.
        f.RadioButton2.Checked = True
        f.ListView1.Items(0).Selected = True
        f.txtRecievedWt.Text = "10"
        ' With a single line on the slip, the whole 10 lands in that line's column 8 and none of
        ' it is split off.
        Assert.Equal("10", f.ListView1.Items(0).SubItems(8).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub EditsAChallanAndPrintsIt()
        Issued()
        ' The receipt has 2 pieces, numbered 201 and 202, under challan T8CH2.
        Received("T8CH2", 201, 2)
        Dim f = Opened()
        Challan(f, "T8CH2")
        f.RadioButton1.Checked = True
        f.txtRecievedWt.Text = "12.5"
        f.txtRemarks.Text = "ok"
        ' The update asks for confirmation. The expected row shows that weight and remarks change
        ' while the quantity stays at 2.
        Run(Sub() Fire(f.btnUpdate, "Click"), DialogResult.Yes)
        Assert.Equal({"12.5", "ok", "2"}, Sql("select weight, remarks, quantity from recieved where challan = 'T8CH2'").Rows(0).ItemArray.Select(Function(x) x.ToString()))
        ' Printing opens a CarpetReceiptPrint dialog. The callback fills in the challan and clicks
        ' the dialog's Button1 to write the report before closing it.
        Run(Sub() Fire(f.btnPrint, "Click"), onDialog:=Sub(d)
                                                           CType(d, CarpetReceiptPrint).cmbchallan.Text = "T8CH2"
                                                           Fire(CType(d, CarpetReceiptPrint).Button1, "Click")
                                                           d.Close()
                                                       End Sub)
        Dim text = Report("Recieve_")
        Assert.Contains("Weaver: T8W Weaver Eight", text)
        ' The report row is tab-separated: bale range, order, quantity, size, the new weight, a 0
        ' and the remarks.
        Assert.Contains("T8 201-T8 202" & vbTab & "T8OS" & vbTab & "2" & vbTab & "5x8" & vbTab & "12.5" & vbTab & "0" & vbTab & "ok", text)
        ' Button2 closes the receive form.
        Fire(f.Button2, "Click")
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub EditRaisesTwoRowsMarkingEachRowsOwnRejects()
        Issued()
        Received("T8CH7", 701, 2)
        ' The same challan holds two receipt rows, one for pieces 701 to 702 and one for pieces
        ' 711 to 712.
        Received("T8CH7", 711, 2)
        Dim f = Opened()
        Challan(f, "T8CH7")
        For Each row In {f.ListView1.Items(0), f.ListView1.Items(1)}
            ' Substring(3, 3) skips "T8 " and takes the three digits of the first number, for
            ' example "701".
            Dim first = row.SubItems(1).Text.Substring(3, 3)
            row.Checked = True
            row.Text = "3"
            ' first is a String, and under VB's loose typing first + 2 adds numerically, giving
            ' 703. Each row's range grows to three pieces.
            row.SubItems(1).Text = "T8 " & first & "-T8 " & (first + 2)
            ' Column 14 takes a comma-terminated list of bale numbers. Here it holds each row's
            ' own third piece, 703 or 713.
            row.SubItems(14).Text = (first + 2) & ","
        Next
        Run(Sub() Fire(f.btnUpdate, "Click"), DialogResult.Yes)
        ' Each row marks only the bale listed on that row, so 703 and 713 both read Yes.
        Assert.Equal({"T8 703|Yes", "T8 713|Yes"}, Sql("select baleno, rejected from rawstock where baleno in ('T8 703', 'T8 713') order by baleno").Rows.Cast(Of DataRow).Select(Function(x) x(0) & "|" & x(1)))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletesReceiptRows()
        Issued()
        Received("T8CH3", 301, 3)
        Dim f = Opened()
        Challan(f, "T8CH3")
        ' Button3 deletes the loaded challan after confirmation. It also removes the raw stock and
        ' carpet numbers and takes the quantity back off the sheet line.
        Run(Sub() Fire(f.Button3, "Click"), DialogResult.Yes)
        Assert.Equal(0, Sql("select * from recieved where challan = 'T8CH3'").Rows.Count)
        ' 'T8 30_' matches exactly the three pieces 301 to 303.
        Assert.Equal(0, Sql("select * from rawstock where baleno like 'T8 30_'").Rows.Count)
        Assert.Equal(0, Sql("select * from carpetno where carpetno like 'T8 30_'").Rows.Count)
        ' Received raised recqnty to 3, and the delete lowers it back to 0.
        Assert.Equal(0.0, Sql("select recqnty from sheetdetails where osno = 'T8OS'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReturnsCarpets()
        Issued()
        Received("T8CH4", 401, 3)
        Dim f = Opened()
        ' CheckBox6 is ticked before the challan is loaded, so the rows load for a return.
        f.CheckBox6.Checked = True
        Challan(f, "T8CH4")
        f.txtQnty.Text = "1"
        Run(Sub() Fire(f.Button4, "Click"), DialogResult.Yes)
        ' Returning 1 of 3 pieces lowers the receipt row to 2 and lowers the sheet line's recqnty
        ' by the same 1.
        Assert.Equal(2, Sql("select quantity from recieved where challan = 'T8CH4'").Rows(0)(0))
        Assert.Equal(2.0, Sql("select recqnty from sheetdetails where osno = 'T8OS'").Rows(0)(0))
        ' The return row keeps the receipt's full original bale range together with the returned
        ' quantity of 1.
        Assert.Equal({"T8 401-T8 403", "1"}, Sql("select baleno, quantity from recieved_ret where challan = 'T8CH4'").Rows(0).ItemArray.Select(Function(x) x.ToString()))
        Assert.Equal(1, f.ListView2.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReturnsFromEachHighlightedRowItsOwnQuantity()
        Issued()
        Sql("insert into sheetdetails (osno, siz, design, shape, color, quantity, isueqnty, tno, startbale, endbale, recqnty, quality) values ('T8OS', '5x8', 'D8', 'Rect', 'C8', 5, 5, 2, '6', '10', 0, 'Q8')")
        ' Received raises every T8OS sheet line, so both lines now read 3.
        Received("T8CH7", 701, 3)
        Sql("insert into recieved values ('T8W', 'T8OS', 'T8/1', 'T8 711-T8 711', '2', '30/04/2026', 'T8CH7', 1, 0, '---', 0, '5x8', '05/04/2026', 'F', 1, 0)")
        Sql("insert into rawstock values ('T8OS', 'T8 711', 'Q8', 'D8', '5x8', 'C8', 'Rect', 1, 'F', 'No', '', '05/04/2026', '2')")
        Sql("update sheetdetails set recqnty = 1 where osno = 'T8OS' and tno = 2")
        Dim f = Opened()
        f.CheckBox6.Checked = True
        Challan(f, "T8CH7")
        ' Challan already selected row 0. Selecting row 1 as well makes the return act on both
        ' highlighted rows.
        f.ListView1.Items(1).Selected = True
        f.txtQnty.Text = "1"
        Run(Sub() Fire(f.Button4, "Click"), DialogResult.Yes)
        Assert.Equal({"2", "0"}, Sql("select quantity from recieved where challan = 'T8CH7' order by tno").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.Equal({"2", "0"}, Sql("select recqnty from sheetdetails where osno = 'T8OS' order by tno").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        ' ListView1 is emptied after the return.
        Assert.Equal(0, f.ListView1.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceivesWithoutAnIssueOrder()
        Issued()
        Dim f = Opened()
        ' CheckBox9 switches the form to entering a receipt with no issue order behind it. Every
        ' field is then typed by hand.
        f.CheckBox9.Checked = True
        f.txtId.Text = "T8W"
        f.txtSlipNo.Text = "T8S2"
        f.txtOrderSheet.Text = "T8OS2"
        f.txtbuyercode.Text = "B8"
        For Each c In {f.txtquality, f.txtdesign, f.txtcolor, f.txtshape}
            c.Text = "X8"
        Next
        f.cmbsize.Text = "4x6"
        f.TextBox2.Text = "4x6"
        f.txtqunt2.Text = "2"
        ' Leaving the quantity box runs the form's LostFocus handler on the quantity before
        ' saving.
        Fire(f.txtqunt2, "LostFocus")
        f.txtChallanNo.Text = "T8CH5"
        ' 83001 is the first carpet number. The 2 pieces take 83001 and 83002.
        f.txtcno.Text = "83001"
        Run(Sub() Fire(f.btnsav, "Click"), DialogResult.Yes)
        ' The save creates the order sheet for T8OS2 with a total of 2.
        Assert.Equal(1, Sql("select * from ordersheet where osno = 'T8OS2' and totqnty = 2").Rows.Count)
        ' With no unit radio button chosen, the slip is saved with len 'Y'. The next test gives
        ' 'M' for RadioButton4.
        Assert.Equal(1, Sql("select * from issueorder where slipno = 'T8S2' and quantity = 2 and len = 'Y'").Rows.Count)
        Assert.Equal(2, Sql("select quantity from recieved where challan = 'T8CH5'").Rows(0)(0))
        ' The save also writes a sheet line for T8OS2, with recqnty 2 to match the receipt.
        Assert.Equal(2.0, Sql("select recqnty from sheetdetails where osno = 'T8OS2'").Rows(0)(0))
        Assert.Equal(2, Sql("select * from rawstock where osno = 'T8OS2'").Rows.Count)
        Assert.Equal(2, Sql("select * from carpetno where carpetno in ('83001', '83002')").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceivesWithoutAnIssueOrderInTheChosenUnit()
        Issued()
        Dim f = Opened()
        f.CheckBox9.Checked = True
        ' RadioButton4 decides the unit written to both the issue order and the receipt.
        f.RadioButton4.Checked = True
        f.txtId.Text = "T8W"
        f.txtSlipNo.Text = "T8S3"
        f.txtOrderSheet.Text = "T8OS2"
        f.txtbuyercode.Text = "B8"
        For Each c In {f.txtquality, f.txtdesign, f.txtcolor, f.txtshape}
            c.Text = "X8"
        Next
        f.cmbsize.Text = "4x6"
        f.TextBox2.Text = "4x6"
        f.txtqunt2.Text = "1"
        Fire(f.txtqunt2, "LostFocus")
        ' Penalty and weight left blank are saved as 0.
        f.txtpenolty2.Text = ""
        f.txtrecwt.Text = ""
        f.txtChallanNo.Text = "T8CH8"
        f.txtcno.Text = "83003"
        Run(Sub() Fire(f.btnsav, "Click"), DialogResult.Yes)
        Assert.Equal("M", Sql("select len from issueorder where slipno = 'T8S3'").Rows(0)(0))
        ' The blank penalty and weight boxes come back as "0" in the receipt row.
        Assert.Equal({"M", "0", "0"}, Sql("select len, penalty, weight from recieved where challan = 'T8CH8'").Rows(0).ItemArray.Select(Function(x) x.ToString()))
        f.Close()
    End Sub

    <Fact>
    Public Sub ChallanOverTwoOrdersShowsEachBalesOwnRate()
        Issued()
        Received("T8CH6", 601, 1)
        ' A second receipt row on the same challan points to order T8OS2.
        Sql("insert into recieved values ('T8W', 'T8OS2', 'T8/1', 'T8 602-T8 602', '1', '30/04/2026', 'T8CH6', 1, 0, '---', 0, '5x8', '05/04/2026', 'F', 1, 0)")
        Sql("insert into rawstock values ('T8OS2', 'T8 602', 'Q8', 'D8', '5x8', 'C8', 'Rect', 1, 'F', 'No', '', '05/04/2026', '1')")
        ' T8OS2 gets its own rate row, '120' and '7', where T8OS has '100' and '5'.
        Sql("insert into isumasterrate values ('T8W', 'T8OS2', 'T8/1', '120', '0', '7', 'Q8', 'D8', '5x8')")
        Dim f = Opened()
        Challan(f, "T8CH6")
        Dim rows = f.ListView1.Items.Cast(Of ListViewItem)
        ' Each row shows its order in column 15 and its figures in columns 18 and 19 from the rate
        ' row of its own order. The second row must not repeat T8OS's rate.
        Assert.Equal({"T8OS 100 5", "T8OS2 120 7"}, rows.Select(Function(x) x.SubItems(15).Text & " " & x.SubItems(18).Text & " " & x.SubItems(19).Text))
        f.Close()
    End Sub
    ''' <summary>Order T8OS of buyer B8, bales 1-5 on sheet line 1; bales 1-5 issued on slip T8/1, 2 received.</summary>
    Private Sub Ordered()
        Issued()
        ' Received writes "T8 601-T8 602" as the bale range. The next line replaces it.
        Received("T8CH6", 601, 2)
        ' The challan's bale range is rewritten as the bare numbers '1-5'.
        Sql("update recieved set baleno = '1-5' where challan = 'T8CH6'")
        ' This order-sheet insert has no column list either. It gives order T8OS, buyer B8, 5
        ' pieces and bales '1' to '5'.
        Sql("insert into ordersheet values ('T8OS', '01/03/2026', 'B8', 5, 5, 'F', '0', '1', '5', '30/06/2026', '', '', 0)")
    End Sub

    <Fact>
    Public Sub OrderStatusReportsBaleStatusOfAnOrder()
        Ordered()
        Dim f As New OrderStatus
        f.Show()
        f.txtodrno.Text = "T8OS"
        ' Button2 reports by the order number in txtodrno and writes an Ordbal_reportII file with
        ' one row per bale.
        Fire(f.Button2, "Click")
        Dim text = Report("Ordbal_reportII")
        ' Bale 1 reads READY, followed by the slip's issue date, the weaver and the receipt date.
        Assert.Contains("1" & vbTab & "01/03/2026" & vbTab & "T8OS" & vbTab & "Rect" & vbTab & " D8" & vbTab & " Q8" & vbTab & "C8" & vbTab & "5x8" & vbTab & "1" & vbTab & "30/06/2026" & vbTab & "READY" & vbTab & "01/04/2026" & vbTab & "T8W" & vbTab & "05/04/2026", text)
        ' Bale 5 also gets its own row, which shows the report covers every bale of the line.
        Assert.Contains("5" & vbTab & "01/03/2026" & vbTab & "T8OS" & vbTab & "Rect", text)
        f.Close()
    End Sub

    <Fact>
    Public Sub OrderStatusReportsOpenPOBalanceOfABuyer()
        Ordered()
        Dim f As New OrderStatus
        f.Show()
        f.byercode.Text = "B8"
        ' Button5 with a buyer code writes the open PO balance to a Print_Print_Dyeing_ file.
        Fire(f.Button5, "Click")
        Assert.Contains("Q8" & vbTab & "D8" & vbTab & "C8" & vbTab & "5x8" & vbTab & "T8OS" & vbTab & " 01/03/2026" & vbTab & "5" & vbTab & "5" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "5", Report("Print_Print_Dyeing_"))
        f.Close()
    End Sub

    <Fact>
    Public Sub OrderStatusOrderBalanceOfABuyerMarksEveryIssuedBale()
        Ordered()
        ' Slip T8/1 is cut back to bales 1 and 2.
        Sql("update issueorder set quantity = 2, endbale = '2' where slipno = 'T8/1'")
        ' A second slip, T8/2, issues bales 3 to 5 with a later issue date.
        Sql("insert into issueorder values ('T8W', 'T8OS', '02/04/2026', 3, '1', 'T8/2', 'F', '3', '5', '30/04/2026', '5x8', '5x8', 'Weaving', '', '')")
        ' The receipt now covers bales 3 to 5.
        Sql("update recieved set baleno = '3-5' where challan = 'T8CH6'")
        Dim f As New OrderStatus
        f.Show()
        f.byercode.Text = "B8"
        ' Button4 reports by buyer and marks every bale of the order with the slip that issued it.
        Fire(f.Button4, "Click")
        Dim text = Report("Ordbal_reportII")
        ' Bale 3 is READY with T8/2's issue date, and the status carries the bale number. The
        ' design column is empty in this layout.
        Assert.Contains("3" & vbTab & "01/03/2026" & vbTab & "T8OS" & vbTab & "Rect" & vbTab & vbTab & " Q8" & vbTab & "C8" & vbTab & "5x8" & vbTab & "1" & vbTab & "30/06/2026" & vbTab & "READY3" & vbTab & "02/04/2026" & vbTab & "T8W" & vbTab & "05/04/2026", text)
        ' Bale 5 reads ON LOOM, with the bale number appended.
        Assert.Contains("5" & vbTab & "01/03/2026" & vbTab & "T8OS" & vbTab & "Rect" & vbTab & vbTab & " Q8" & vbTab & "C8" & vbTab & "5x8" & vbTab & "1" & vbTab & "30/06/2026" & vbTab & "ON LOOM5" & vbTab & "02/04/2026", text)
        f.Close()
    End Sub

    <Fact>
    Public Sub OrderStatusOpenPOBalanceBySizeCountsTheOrdersAge()
        Ordered()
        Dim f As New OrderStatus
        f.Show()
        f.txtodrno.Text = "T8OS"
        f.CheckBox1.Checked = True
        Fire(f.Button5, "Click")
        ' The first column counts the days since the order date. It is computed from today here so
        ' the assertion holds on any day.
        Assert.Contains((Date.Today - New Date(2026, 3, 1)).Days & vbTab & " Q8" & vbTab & " D8" & vbTab & " C8" & vbTab & " 5x8" & vbTab & " T8OS" & vbTab & " 01/03/2026" & vbTab & "5", Report("Print_Print_Dyeing_"))
        f.Close()
    End Sub

    Private Function Tally(setUp As Action(Of Order_Tally)) As String
        ' Ordered runs inside Tally, so every pass of a looping test starts from freshly reset
        ' rows.
        Ordered()
        Dim f As New Order_Tally
        f.Show()
        ' setUp runs after the form is shown and before Button2 writes the report. Changes to the
        ' database made here are seen by the report but not by the form's load.
        setUp(f)
        Fire(f.Button2, "Click")
        f.Close()
        ' The tally file name starts with a space, and so does this prefix.
        Return Report(" ordertally-")
    End Function

    <Fact>
    Public Sub TallyBySlipFromTheList()
        ' The report is chosen by selecting the row in lv whose weaver and slip match.
        Dim text = Tally(Sub(f) f.lv.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T8W" And x.SubItems(1).Text = "T8/1").Selected = True)
        Assert.Contains("T8CH6" & vbTab & "Q8" & vbTab & "D8" & vbTab & "C8" & vbTab & "5x8" & vbTab & "2", text)
        ' The slip's "/" cannot appear in a Windows file name. "T8/1" therefore shows up as "T8-1"
        ' in the file name.
        Assert.True(Directory.GetFiles(Path.Combine(Application.StartupPath, "Common Files", "XL_report"), " ordertally-T8-1_*").Any())
    End Sub

    <Fact>
    Public Sub TallyByWeaverAndDatesOrSlip()
        Dim text = Tally(Sub(f)
                             ' CheckBox7 switches to choosing the weaver by hand, here limited to
                             ' the date range.
                             f.CheckBox7.Checked = True
                             f.ComboBox1.Text = "T8W"
                             f.Datfrom.Value = New Date(2026, 4, 1)
                             f.Datto.Value = New Date(2026, 4, 30)
                         End Sub)
        Assert.Contains("01/04/2026" & vbTab & "T8OS", text)
        text = Tally(Sub(f)
                         f.CheckBox7.Checked = True
                         f.ComboBox1.Text = "T8W"
                         ' Leaving the weaver box runs its LostFocus handler before the slip is
                         ' typed, as a user moving on would.
                         Fire(f.ComboBox1, "LostFocus")
                         f.cmbslip.Text = "T8/1"
                     End Sub)
        Assert.Contains("T8CH6", text)
    End Sub

    <Fact>
    Public Sub TallyOfASlipWhoseSheetLineIsGone()
        Dim text = Tally(Sub(f)
                             ' The sheet line is deleted after the form has loaded. The report
                             ' runs without it and must still list the receipt date and challan.
                             Sql("delete from sheetdetails where osno = 'T8OS'")
                             f.lv.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T8W" And x.SubItems(1).Text = "T8/1").Selected = True
                         End Sub)
        Assert.Contains("05/04/2026" & vbTab & "T8CH6", text)
    End Sub

    <Fact>
    Public Sub TallyAddsTheYarnOfEveryDesignWithTheSeqBoxBlank()
        ' The second pass adds the same rows again. This is harmless because Ordered, through
        ' Issued, deletes every T8OS sheet line and T8W issue row first.
        For Each slip In {"T8/1", ""}
            Dim text = Tally(Sub(f)
                                 ' A second design on the slip: 3 pieces of D9, and 0.5 kg of W8 per sq ft for both designs.
                                 Sql("insert into issueorder values ('T8W', 'T8OS', '01/04/2026', 3, '2', 'T8/1', 'F', '6', '8', '30/04/2026', '5x8', '5x8', 'Weaving', '', '')")
                                 Sql("insert into isudetails values ('T8W', 'T8OS', 'T8/1', 'Q8', 'D9', 'C8', '2', '100', '0')")
                                 Sql("insert into sheetdetails (osno, siz, design, shape, color, quantity, isueqnty, tno, startbale, endbale, recqnty, quality) values ('T8OS', '5x8', 'D9', 'Rect', 'C8', 3, 3, 2, '6', '8', 0, 'Q8')")
                                 ' Issued does not clear materialsetting2, so Q8's settings are
                                 ' deleted here before each insert.
                                 Sql("delete from materialsetting2 where quality = 'Q8'")
                                 Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity) values ('Q8', 'D8', 'WOOL', 'W8', 0.5), ('Q8', 'D9', 'WOOL', 'W8', 0.5)")
                                 f.CheckBox7.Checked = True
                                 f.ComboBox1.Text = "T8W"
                                 f.cmbslip.Text = slip
                                 f.Datfrom.Value = New Date(2026, 4, 1)
                                 f.Datto.Value = New Date(2026, 4, 30)
                                 f.txtsec.Text = ""
                             End Sub)
            ' 160.000 is 8 pieces, 5 of D8 and 3 of D9, times 40 sq ft for 5x8, times 0.5. This
            ' holds both for slip T8/1 and for the blank slip.
            Assert.Contains(" WOOL" & vbTab & " W8" & vbTab & "160.000", text)
        Next
    End Sub

    <Fact>
    Public Sub TallyByMaterialCountsAllIssuedYarnInItsGroup()
        ' Issued deletes T8W's issued and credited yarn, so the inserts below do not pile up
        ' across passes.
        For Each slip In {"", "T8/1"}
            Dim text = Tally(Sub(f)
                                 ' 3 kg of tana issued and 0.25 kg returned twice, though no design of the weaver needs tana.
                                 Sql("insert into issuedmaterial (id, osno, slipno, dat, material, submaterial, quantity) values ('T8W', 'T8OS', 'T8/1', '10/04/2026', 'TANA', 'T8T', 3)")
                                 Sql("insert into creditmaterial (id, slipno, dat, material, submaterial, quantity, challan) values ('T8W', 'T8/1', '11/04/2026', 'TANA', 'T8T', 0.25, 'T8/1'), ('T8W', 'T8/1', '12/04/2026', 'TANA', 'T8T', 0.25, 'T8/1')")
                                 Sql("delete from materialsetting2 where quality = 'Q8'")
                                 Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity) values ('Q8', 'D8', 'WOOL', 'W8', 0.5)")
                                 f.CheckBox7.Checked = True
                                 f.ComboBox1.Text = "T8W"
                                 f.cmbslip.Text = slip
                                 f.Datfrom.Value = New Date(2026, 4, 1)
                                 f.Datto.Value = New Date(2026, 4, 30)
                                 ' CheckBox4 and RadioButton2 pick the material-wise layout
                                 ' checked by the assertions below.
                                 f.CheckBox4.Checked = True
                                 f.RadioButton2.Checked = True
                             End Sub)
            ' Net tana issued is 3 - 0.5.
            Assert.Matches("Tot.WT-Iss.\t[^\t]*\t2.500\t", text)
            ' The tana row returns both 0.25 kg.
            Assert.Contains(" TANA" & vbTab & " T8T" & vbTab & "0.000" & vbTab & "3.000" & vbTab & "0.500" & vbTab & "-2.500", text)
        Next
    End Sub
End Class
