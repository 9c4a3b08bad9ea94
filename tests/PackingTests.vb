Imports System.IO

''' <summary>Packing lists (PakingList), their editors and the invoice (Invice). Keys start with PKT / 99.</summary>
Public Class PackingTests
    ''' <summary>In-stock finished carpets prefix1..prefixN of quality prefix (5x8 feet).</summary>
    Private Sub Stock(prefix As String, n As Integer)
        ' Clears earlier stock and packing rows of this quality first, so that counts asserted
        ' later see only the carpets made here, even when a test runs a second time.
        Sql("delete from finishedstock where quality=@p0", prefix)
        Sql("delete from packingdetail where quality=@p0", prefix)
        For i = 1 To n
            ' Carpet number prefix & i goes into the column that later queries read as baleno,
            ' with the quality in the next column. Each carpet is 5x8 feet, Rect, length type F
            ' and marked in stock by the last '1'. For prefix PKT-A and n = 3 this gives PKT-A1,
            ' PKT-A2 and PKT-A3.
            Sql("insert into finishedstock values('PKT-OS',@p0,@p1,'PKT-D','5x8','RED','Rect',1,'F','','','01/04/2025','1')", prefix & i, prefix)
        Next
    End Sub

    ''' <summary>A saved list: packinggeneral, packinginfo (buyer PKT-B) and carpets prefix1..N packed (rate 2).</summary>
    Private Sub Saved(list As String, inv As String, prefix As String, n As Integer)
        Stock(prefix, n)
        ' Setting instock to 0 makes the stock agree with the packing rows written below. The
        ' return and delete tests check that removing a carpet from a list sets this back to 1.
        Sql("update finishedstock set instock=0 where quality=@p0", prefix)
        ' Clears every table keyed by the list number so a rerun starts from an empty list.
        ' packingdetail_ret is included because returning a carpet writes to it.
        For Each t In {"packinggeneral", "packinginfo", "packingdetail", "packingdetail_ret"}
            Sql("delete from " & t & " where packinglistno=@p0", list)
        Next
        ' Removing the old invoice row lets the invoice tests count exactly one row for this
        ' invoice number.
        Sql("delete from invoice where invoiceno=@p0", inv)
        ' The general row holds list number, invoice number, order sheet PKT-OS and the same
        ' company that Opened selects. The invoice tests read the invoice number, buyer, order
        ' sheet and its date back from the saved list.
        Sql("insert into packinggeneral values(@p0,@p1,'PKT-OS','02/04/2025','01/03/2025','F','FOB','EURO','TORTANOR RUGS','1')", list, inv)
        ' The info row supplies buyer PKT-B and consignee 'Consignee Ltd', which the shipping
        ' instruction test expects to see in its report.
        Sql("insert into packinginfo values(@p0,'PKT-B','Exporter','','Consignee Ltd','Ref','','','','India','Spain','','','','','','M1','Bales','Rugs')", list)
        For i = 1 To n
            ' Packs carpet prefix & i in bale '1' at rate 2 under this list. A 5x8 feet carpet is
            ' 40 sq ft, so two carpets give an area of 80 and an amount of 80 × 2 = 160, the
            ' figures the invoice tests expect.
            Sql("insert into packingdetail values('1',@p0,'PKT-D','RED','5x8',@p1,'F',1,'Rect','PKT-OS','0','0',2,'PKT-OS',@p2,'1','PKT-OS','02/04/2025',@p3,'5702')", prefix, prefix & i, list, CStr(i))
        Next
    End Sub

    ''' <summary>Text of the newest report in XL_report whose name starts with prefix, written since t.</summary>
    Private Function Report(prefix As String, t As DateTime) As String
        ' Allows one second of slack before t, so a file written just as the action started still
        ' counts. Sorting by write time and taking the last one picks the newest match when
        ' earlier runs left files with the same prefix.
        Dim f = New DirectoryInfo(Path.Combine(Application.StartupPath, "Common Files", "XL_report")).GetFiles(prefix & "*") _
                .Where(Function(x) x.LastWriteTime >= t.AddSeconds(-1)).OrderBy(Function(x) x.LastWriteTime).LastOrDefault()
        ' Fails the test here with a clear cause when the action wrote no report, rather than in
        ' ReadAllText.
        Assert.NotNull(f)
        Return File.ReadAllText(f.FullName)
    End Function

    ''' <summary>PakingList as the main window's Sell Carpet opens it.</summary>
    Private Function Opened() As PakingList
        Start()
        ' Opens the form through the main window's Sell Carpet menu item, so it starts up the way
        ' a user would start it. The default instance read next is the one that this handler works
        ' with.
        Fire(New prntrec().SellCarpetToolStripMenuItem, "Click")
        Dim f = My.Forms.PakingList
        ' Uses the company of the rows that Saved writes, so lists and invoices made by the
        ' helpers belong to the selected company.
        f.cmbcomp.Text = "TORTANOR RUGS"
        Return f
    End Function

    <Fact>
    Public Sub PicksStockByFilterThenAddsAndRemovesCarpets()
        Stock("PKT-A", 3)
        Dim f = Opened()
        Try
            ' This option together with the quality filter and Button24 fills the stocks list with
            ' the three in-stock PKT-A carpets.
            f.RadioButton7.Checked = True
            f.cmbqltyy.Text = "PKT-A"
            Fire(f.Button24, "Click")
            Assert.Equal(3, f.stocks.Items.Count)
            f.txtBaleNo.Text = "1"
            f.TextBox1.Text = "5"
            Said.Clear()
            ' Asks for 5 carpets when only 3 are in stock. The assert requires exactly one
            ' message, the refusal, and no carpets are added.
            Run(Sub() Fire(f.Button8, "Click"))
            Assert.Contains("greater than the availablity", Said.Single())
            f.TextBox1.Text = "2"
            ' Asking for 2 moves the first two carpets, in number order, from stocks into
            ' PackingList. The assert reads them from column 5, and one carpet stays in stocks.
            Fire(f.Button8, "Click")
            Assert.Equal({"PKT-A1", "PKT-A2"}, f.PackingList.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(5).Text))
            Assert.Equal(1, f.stocks.Items.Count)
            f.PackingList.Items(0).Selected = True
            ' Button7 removes the selected row, so only PKT-A2 stays on the list.
            Fire(f.Button7, "Click")
            Assert.Equal("PKT-A2", f.PackingList.Items.Cast(Of ListViewItem).Single().SubItems(5).Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BulkAddStartsANewBaleWhenARollIsFull()
        Stock("PKT-G", 3)
        Dim f = Opened()
        Try
            f.RadioButton7.Checked = True
            f.cmbqltyy.Text = "PKT-G"
            Fire(f.Button24, "Click")
            f.txtBaleNo.Text = "1"
            ' Three carpets are asked for with 2 in the second box starting at bale 1. The first
            ' two fill bale 1 and the third opens bale 2, which gives bale column values 1, 1, 2.
            f.TextBox1.Text = "3"
            f.TextBox2.Text = "2"
            Fire(f.Button8, "Click")
            Assert.Equal({"1", "1", "2"}, f.PackingList.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ASearchThatFindsNoStockEmptiesTheStockList()
        Stock("PKT-F", 1)
        ' Makes sure no stock has quality PKT-F0, so the second search finds nothing.
        Sql("delete from finishedstock where quality='PKT-F0'")
        Dim f = Opened()
        Try
            f.RadioButton7.Checked = True
            f.cmbqltyy.Text = "PKT-F"
            Fire(f.Button24, "Click")
            Assert.Equal(1, f.stocks.Items.Count)
            f.cmbqltyy.Text = "PKT-F0"
            Said.Clear()
            ' A search that finds nothing must show the not-available message and also clear the 1
            ' row left by the first search, rather than keep the old results.
            Run(Sub() Fire(f.Button24, "Click"))
            Assert.Contains("Stock is NOT Available", Said.Single())
            Assert.Equal(0, f.stocks.Items.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavesTheListAndMarksTheStockPacked()
        Stock("PKT-S", 2)
        For Each t In {"packinggeneral", "packinginfo", "packingdetail"}
            Sql("delete from " & t & " where packinglistno='990001'")
        Next
        Dim f = Opened()
        Try
            Fire(f.rdFinishedStock, "Click")
            f.txtBaleNo.Text = "1"
            For Each c In {"PKT-S1", "PKT-S2"}
                f.txtcarpetno.Text = c
                ' Enter on the carpet box looks up the finished carpet and fills its fields.
                ' Button8 then adds it to PackingList in bale 1.
                Fire(f.txtcarpetno, "KeyDown", New KeyEventArgs(Keys.Enter))
                Fire(f.Button8, "Click")
            Next
            f.txtpakno.Text = "990001"
            f.txtInvoiceNo.Text = "PKT-INV-1"
            f.cmbOrderSheetNo.Text = "PKT-OS"
            f.cmbBuyerCode.Text = "PKT-B"
            f.txtConsignee.Text = "Consignee Ltd"
            ' Saves with the confirmation answered Yes. The asserts that follow check the general,
            ' info and detail rows and that both carpets are now out of stock.
            Run(Sub() Fire(f.Button16, "Click"), DialogResult.Yes)
            Assert.Equal("PKT-INV-1|TORTANOR RUGS", Sql("select concat(invoiceno,'|',company) from packinggeneral where packinglistno='990001'").Rows(0)(0))
            Assert.Equal("PKT-B|Consignee Ltd", Sql("select concat(buyercode,'|',consignee) from packinginfo where packinglistno='990001'").Rows(0)(0))
            Assert.Equal(2, Sql("select * from packingdetail where packinglistno='990001' and ordersheetno='PKT-OS' and quality='PKT-S'").Rows.Count)
            ' After the save, both carpets have instock 0, and their rejected column holds the
            ' packing date text as shown in the date picker.
            Assert.Equal(2, Sql("select * from finishedstock where quality='PKT-S' and instock=0 and rejected=@p0", f.dtpPackingDate.Text).Rows.Count)
            ' the same list no again is refused
            f.PackingList.Items.Add("1")
            ' A placeholder row and the buyer code are given again, so the second save reaches the
            ' check on the list number that is already in use.
            f.cmbBuyerCode.Text = "PKT-B"
            Said.Clear()
            Run(Sub() Fire(f.Button16, "Click"), DialogResult.Yes)
            Assert.Contains("choose other Packing List No", Said.Single())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavesAndRecallsABuyerTemplate()
        Sql("delete from buyertemplates where buyercode='PKT-T'")
        Sql("delete from buyer where bcode='PKT-T'")
        Sql("insert into buyer (bcode, bname) values ('PKT-T', 'Template Buyer')")
        Dim f = Opened()
        Try
            f.cmbBuyerCode.Text = "PKT-T"
            f.txtConsignee.Text = "Casa Alfombra"
            f.txtTermOfPayment.Text = "60 days"
            ' Saves the consignee and payment term under buyer PKT-T in buyertemplates. The next
            ' assert shows that the consignee box is cleared afterwards.
            Run(Sub() Fire(f.btnSaveBuyerInfo, "Click"))
            Assert.Equal("Casa Alfombra|60 days", Sql("select concat(consignee,'|',termofpayment) from buyertemplates where buyercode='PKT-T'").Rows(0)(0))
            Assert.Equal("", f.txtConsignee.Text)
            ' Clears the selection first so that choosing PKT-T again counts as a change and fills
            ' the boxes from the saved template.
            f.cmbBuyerCode.SelectedIndex = -1
            f.cmbBuyerCode.SelectedItem = "PKT-T"
            Assert.Equal("Casa Alfombra", f.txtConsignee.Text)
            Assert.Equal("60 days", f.txtTermOfPayment.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReloadsASavedListAndReturnsACarpetToStock()
        Saved("990002", "PKT-INV-2", "PKT-R", 2)
        Dim f = Opened()
        Try
            ' Button11 fills LoadPacking with the saved lists. Selecting the row for 990002 shows
            ' its buyer in byrcod.
            Fire(f.Button11, "Click")
            Dim item = f.LoadPacking.Items.Cast(Of ListViewItem).Single(Function(x) x.Text = "990002")
            item.Selected = True
            Assert.Equal("PKT-B", f.byrcod.Text)
            Fire(f.LoadPacking, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            ' The reload runs on BackgroundWorker1. Pumping messages until it is done lets its
            ' results reach the form before the asserts read the fields.
            Do While f.BackgroundWorker1.IsBusy
                Application.DoEvents()
            Loop
            Assert.Equal("990002", f.txtpakno.Text)
            ' A reloaded list switches the save button to Update, and both packed carpets come
            ' back in carpet order.
            Assert.Equal("Update", f.Button4.Text)
            Assert.Equal({"PKT-R1", "PKT-R2"}, f.PackingList.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(5).Text))
            f.PackingList.Items(0).Selected = True
            ' Double-clicking a packed row and answering Yes returns that carpet. It is copied to
            ' packingdetail_ret, removed from packingdetail and set back in stock in
            ' finishedstock, and only PKT-R2 stays on the form.
            Run(Sub() Fire(f.PackingList, "DoubleClick"), DialogResult.Yes)
            Assert.Equal(1, Sql("select * from packingdetail_ret where carpetno='PKT-R1' and packinglistno='990002'").Rows.Count)
            Assert.Equal(0, Sql("select * from packingdetail where carpetno='PKT-R1'").Rows.Count)
            Assert.Equal(1, Sql("select instock from finishedstock where baleno='PKT-R1'").Rows(0)(0))
            Assert.Equal(1, f.PackingList.Items.Count)
            ' a list without its info row loads too, and the lists can be shown again after it
            Sql("delete from packinginfo where packinglistno='990002'")
            ' Reloads the same list after its info row is gone. It must still finish, and show
            ' PKT-R2, the only carpet still packed.
            Fire(f.LoadPacking, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Do While f.BackgroundWorker1.IsBusy
                Application.DoEvents()
            Loop
            Assert.Equal({"PKT-R2"}, f.PackingList.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(5).Text))
            Fire(f.Button11, "Click")
            Assert.Contains("990002", f.LoadPacking.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EnterOnAPackedCarpetTellsOnlyWhereItIsPacked()
        Saved("990020", "PKT-INV-20", "PKT-K", 1)
        Dim f = Opened()
        Try
            f.txtcarpetno.Text = "PKT-K1"
            Said.Clear()
            ' PKT-K1 was packed by Saved in bale 1 of list 990020. Enter must give exactly this
            ' one message naming both numbers, and no other message or prompt.
            Run(Sub() Fire(f.txtcarpetno, "KeyDown", New KeyEventArgs(Keys.Enter)))
            Assert.Contains("Already Packed In Bale No  1  And Packing List No is  990020", Said.Single())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceSheetOfTheListWritesEachSizeAndRateOnce()
        Saved("990021", "PKT-INV-21", "PKT-M", 3)
        ' Turns the third carpet into a 3x6 with description Y, so the sheet has two sizes with
        ' the same rate 2.
        Sql("update packingdetail set size='3x6', description='Y' where carpetno='PKT-M3'")
        Dim f = Opened()
        Try
            Fire(f.Button11, "Click")
            f.LoadPacking.Items.Cast(Of ListViewItem).Single(Function(x) x.Text = "990021").Selected = True
            Fire(f.LoadPacking, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Do While f.BackgroundWorker1.IsBusy
                Application.DoEvents()
            Loop
            ' Button5 opens the layout choice. RadioButton4 with CheckBox1 picks the invoice style
            ' of packing sheet, and Button14 writes it.
            Fire(f.Button5, "Click")
            f.RadioButton4.Checked = True
            f.CheckBox1.Checked = True
            Dim t = DateTime.Now
            Fire(f.Button14, "Click")
            Dim text = Report("packing_", t)
            ' one row for the two 5x8 carpets of one rate; the 3x6 carpet measured in yards
            Assert.Contains(vbTab & "RED" & vbTab & "PKT-OS" & vbTab & "Rect" & vbTab & "3x6" & vbTab & "1" & vbTab & "2.00" & vbTab & "2.00" & vbTab & "4.00", text)
            ' The totals add the two 5x8 carpets (2 × 40 = 80) to the 2.00 of the 3x6: 3 pieces,
            ' 82.00 area, and 82 × 2 = 164.00 amount.
            Assert.Contains(vbTab & "TOTAL" & vbTab & "3" & vbTab & "82.00" & vbTab & vbTab & "164.00", text)
            ' The weight lines are written with their labels and units but empty values.
            Assert.Contains(vbLf & vbTab & "Gross Wt." & vbTab & vbTab & "Kgs" & vbTab, text)
            Assert.Contains(vbLf & vbTab & "Net Wt." & vbTab & vbTab & "Kgs" & vbTab, text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithoutStockSuggestsTheNumbersAfterTheLargestOnes()
        Sql("delete from carpetno where carpetno in ('99999', '100000000')")
        Sql("delete from purchase where baleno='PKT-CH'")
        ' String order would make '99999' the largest. The expected 100000001 shows that the
        ' largest carpet number is found by numeric value.
        Sql("insert into carpetno values ('100000000'), ('99999')")
        ' The challan PKT-CH is not numeric and is skipped, so 99999990 is the largest and
        ' 99999991 is suggested.
        Sql("insert into purchase (challan, baleno) values ('99999990', 'PKT-CH'), ('PKT-CH', 'PKT-CH')")
        Dim f = Opened()
        Try
            Said.Clear()
            ' Ticking the without-stock option must show no message, while it fills the next
            ' carpet and challan numbers.
            Run(Sub() f.Onlysiz.Checked = True)
            Assert.Empty(Said)
            Assert.Equal("100000001|99999991", f.txtcarpetno.Text & "|" & f.txtchallan.Text)
        Finally
            f.Close()
            Sql("delete from carpetno where carpetno in ('99999', '100000000')")
            Sql("delete from purchase where baleno='PKT-CH'")
        End Try
    End Sub

    <Fact>
    Public Sub PrintsThePackingListThroughTheLayoutChooser()
        Dim f = Opened()
        Try
            f.rdFinishedStock.Checked = True
            f.txtBaleNo.Text = "7"
            f.txtcarpetno.Text = "PKT-P1"
            ' Everything is typed by hand, with no stock lookup. Length type F makes the 5x8
            ' carpet 40 sq ft.
            f.txtquality.Text = "PKT-P" : f.txtdesign.Text = "PKT-D" : f.txtcolor.Text = "PKT-C" : f.txtsize.Text = "5x8"
            f.txtOrderNo.Text = "PKT-OS"
            f.labLengthType.Text = "F"
            Fire(f.Button8, "Click")
            ' Button5 shows the layout chooser in Panel14. RadioButton5 picks the packing list
            ' layout that Button14 writes.
            Fire(f.Button5, "Click")
            Assert.True(f.Panel14.Visible)
            f.RadioButton5.Checked = True
            Dim t = DateTime.Now
            Fire(f.Button14, "Click")
            Dim text = Report("packing_", t)
            Assert.Contains(vbTab & "PKT-P" & vbTab & "PKT-D" & vbTab & "PKT-C" & vbTab & "5x8" & vbTab & "1" & vbTab & "40", text)
            ' The grand total shows 1 piece, 40 sq ft and 3.716 m², since 40 × 0.0929 = 3.716.
            Assert.Contains("Grand Total" & vbTab & vbTab & vbTab & vbTab & "1 Pcs" & vbTab & "40" & vbTab & "3.716", text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PacksACarpetBoughtWithoutStock()
        Sql("delete from carpetno where carpetno='159001'")
        Sql("delete from purchase where baleno='159001'")
        Dim f = Opened()
        Try
            f.Onlysiz.Checked = True
            Assert.True(f.Panel15.Visible)
            f.txtcarpetno.Text = "159001"
            f.txtnameid.Text = "PKT-V"
            f.txtquality.Text = "PKT-W" : f.txtdesign.Text = "PKT-D" : f.txtcolor.Text = "PKT-C"
            f.txtsizz.Text = "5x8"
            ' Feet is saved as length type F, and the rate of 12 becomes the rate column of the
            ' packed row.
            f.cmbln.Text = "Feet"
            f.txtratt.Text = "12"
            f.TextBox4.Text = "PKT-OS"
            f.txtBaleNo.Text = "1"
            ' Saving the panel records the purchase under order sheet PKT-OS, registers 159001 in
            ' carpetno and packs it in bale 1, all in one click.
            Fire(f.btnpanelSave, "Click")
            Assert.Equal("PKT-V|PKT-W|5x8|12|F", Sql("select concat(sid,'|',quality,'|',siz,'|',rate,'|',len) from purchase where baleno='159001' and osno='PKT-OS'").Rows(0)(0))
            Assert.Equal(1, Sql("select * from carpetno where carpetno='159001'").Rows.Count)
            Dim row = f.PackingList.Items.Cast(Of ListViewItem).Single()
            Assert.Equal("159001|F|12", row.SubItems(5).Text & "|" & row.SubItems(6).Text & "|" & row.SubItems(12).Text)
            ' the same carpet no cannot be bought twice
            f.txtcarpetno.Text = "159001"
            Said.Clear()
            ' A second purchase with the same carpet number is refused with one message and adds
            ' nothing to PackingList.
            Run(Sub() Fire(f.btnpanelSave, "Click"))
            Assert.Contains("Already Exists", Said.Single())
            Assert.Equal(1, f.PackingList.Items.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithoutStockEmptiesTheStockListAndOpensThePurchasePanel()
        Stock("PKT-N", 1)
        Dim f = Opened()
        Try
            Fire(f.rdFinishedStock, "Click")
            Assert.NotEqual(0, f.stocks.Items.Count)
            ' Switching to without stock clears the finished stock rows that were just listed and
            ' shows the purchase panel Panel15.
            Fire(f.Onlysiz, "Click")
            Assert.True(f.Panel15.Visible)
            Assert.Equal(0, f.stocks.Items.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ByOrderListsTheOrderSheetLinesStillToPack()
        Sql("delete from ordersheet where osno='PKT-BO'")
        Sql("delete from sheetdetails where osno='PKT-BO'")
        Sql("delete from packingdetail where orderno='PKT-BO'")
        Sql("insert into ordersheet (osno) values ('PKT-BO')")
        ' The order line asks for 4 carpets, bales 101 to 104.
        Sql("insert into sheetdetails (osno, quality, design, color, siz, shape, quantity, tno, startbale, endbale) values ('PKT-BO','PKT-Q','PKT-D','RED','5x8','Rect',4,1,'101','104')")
        ' One carpet of this order, number 101, is already packed. So 4 − 1 = 3 are still to pack.
        Sql("insert into packingdetail (baleno, quality, carpetno, quantity, orderno, packinglistno, tno) values ('1','PKT-Q','101',1,'PKT-BO','PKT-BO','1')")
        Dim f = Opened()
        Try
            f.RadioButton7.Checked = True
            f.cmbosno.SelectedItem = "PKT-BO"
            ' The single stock row shows the bale range, the line's quality, design, color and
            ' size, the 3 still to pack, the order, a dash, the shape and the tno 1.
            Assert.Equal({"101-104|PKT-Q|PKT-D|RED|5x8|3|PKT-BO|-|Rect|1"}, f.stocks.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EditorsUpdateAndDeleteSavedPackingRows()
        Saved("990003", "PKT-INV-3", "PKT-E", 2)
        Dim f = Opened()
        Try
            ' Button19 opens editPackingGeneral. Picking the key loads the row into Boxes, where
            ' Boxes(1) holds the invoice number and Boxes(6) the column read back as fob.
            Run(Sub() Fire(f.Button19, "Click"), onDialog:=Sub(d)
                                                             Dim ed = DirectCast(d, editPackingGeneral)
                                                             ed.cmbKey.SelectedItem = "990003"
                                                             Assert.Equal("PKT-INV-3", ed.Boxes(1).Text)
                                                             ed.Boxes(6).Text = "CIF"
                                                             ' The update changes only the edited column, as the
                                                             ' query below shows with the invoice number
                                                             ' unchanged.
                                                             Run(Sub() Fire(ed.btnUpdate, "Click"))
                                                             ed.Close()
                                                         End Sub)
            Assert.Equal("CIF|PKT-INV-3", Sql("select concat(fob,'|',invoiceno) from packinggeneral where packinglistno='990003'").Rows(0)(0))
            Run(Sub() Fire(f.Button20, "Click"), onDialog:=Sub(d)
                                                             Dim ed = DirectCast(d, editPackingDetail)
                                                             ed.cmbKey.SelectedItem = "PKT-E1"
                                                             ' Deleting a detail row with Yes also puts that
                                                             ' carpet back in stock, while its partner PKT-E2
                                                             ' stays packed.
                                                             Run(Sub() Fire(ed.btnDelete, "Click"), DialogResult.Yes)
                                                             ed.Close()
                                                         End Sub)
            Assert.Equal(0, Sql("select * from packingdetail where carpetno='PKT-E1'").Rows.Count)
            Assert.Equal(1, Sql("select instock from finishedstock where baleno='PKT-E1'").Rows(0)(0))
            Assert.Equal(0, Sql("select instock from finishedstock where baleno='PKT-E2'").Rows(0)(0))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Invice as PakingList's Invoice button opens it, with the saved list picked and its options shown.</summary>
    Private Sub OnInvoice(list As String, steps As Action(Of Invice))
        Dim f = Opened()
        Try
            ' Button12 opens Invice as a dialog. Double-clicking the list's row in ListView2 loads
            ' it before the steps run.
            Run(Sub() Fire(f.Button12, "Click"), onDialog:=Sub(d)
                                                             Dim inv = DirectCast(d, Invice)
                                                             Try
                                                                 inv.ListView2.Items.Cast(Of ListViewItem).Single(Function(x) x.Text = list).Selected = True
                                                                 Fire(inv.ListView2, "DoubleClick")
                                                                 steps(inv)
                                                             Finally
                                                                 ' Closes the invoice even when an assert in the
                                                                 ' steps fails, so the dialog ends and the outer
                                                                 ' Finally can close the form.
                                                                 inv.Close()
                                                             End Try
                                                         End Sub)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceWithDiscountAndFreightIsWrittenAndRecordedOnce()
        Saved("990010", "PKT-INV-10", "PKT-I", 2)
        OnInvoice("990010", Sub(inv)
                                ' The row after the list number shows the invoice number, the
                                ' buyer, and the order sheet joined with its date.
                                Assert.Equal("PKT-INV-10|PKT-B|PKT-OS 01/03/2025", String.Join("|", inv.ListView2.SelectedItems(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(x) x.Text)))
                                Assert.True(inv.Panel1.Visible)
                                ' CheckBox1 and TextBox1 give a discount of 10. CheckBox2 and
                                ' TextBox2 give freight of 5. TextBox7 and TextBox8 are saved as
                                ' grosswt and another weight column.
                                inv.CheckBox1.Checked = True : inv.TextBox1.Text = "10"
                                inv.CheckBox2.Checked = True : inv.TextBox2.Text = "5"
                                inv.TextBox7.Text = "50" : inv.TextBox8.Text = "45"
                                inv.CheckBox5.Checked = True
                                Dim t = DateTime.Now
                                Fire(inv.Button4, "Click")
                                Dim text = Report("Invoice_", t)
                                ' The line shows 2 pieces, an area of 80.00 sq ft, 7.43 m² (80 ×
                                ' 0.0929 = 7.432) and rate 2.
                                Assert.Contains(vbTab & "PKT-I" & vbTab & "2" & vbTab & "80.00" & vbTab & "7.43" & vbTab & "2" & vbTab, text)
                                ' The amount 2 × 40 × 2 = 160, less the discount of 10 and plus
                                ' the freight of 5, gives 155.
                                Assert.Contains(vbTab & "Add Freight" & vbTab & "5" & vbLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "155" & vbLf, text)
                                ' A second click writes the invoice again. The query below must
                                ' still find a single invoice row.
                                Fire(inv.Button4, "Click")
                            End Sub)
        Dim rows = Sql("select concat(totalpieces,'|',area,'|',amount,'|',buyercode,'|',grosswt,'|',value1,'|',value2) from invoice where invoiceno='PKT-INV-10'")
        ' The single row stores the totals, the gross weight, and the discount and freight in
        ' value1 and value2.
        Assert.Equal("2|80.00|155|PKT-B|50|10|5", rows.Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub EveryInvoiceLayoutWritesItsWorkbook()
        Saved("990011", "PKT-INV-11", "PKT-L", 2)
        OnInvoice("990011", Sub(inv)
                                Dim t = DateTime.Now
                                ' CheckBox10 makes the workbook start with the company name
                                ' header.
                                inv.CheckBox10.Checked = True
                                Fire(inv.Button4, "Click")
                                Assert.StartsWith("[sheet1]" & vbLf & CompanyNam & vbTab, Report("Invoice_", t))
                                For Each choice In {inv.radtaxinv, inv.radqltdgnsz}
                                    choice.Checked = True
                                    t = DateTime.Now
                                    Fire(inv.Button4, "Click")
                                    Dim text = Report("Invoice_", t)
                                    ' Both layouts write the same line for the quality, with its
                                    ' HS code 5702, design, size split into 5 X 8, and amount
                                    ' 80.00 × 2.00 = 160.00.
                                    Assert.Contains(" PKT-L" & vbTab & vbTab & vbTab & " 5702" & vbTab & " PKT-D" & vbTab & "5" & vbTab & "X" & vbTab & "8" & vbTab & "1" & vbTab & "80.00" & vbTab & "80.00" & vbTab & "2.00" & vbTab & "160.00", text)
                                    ' Of these two layouts, only the tax invoice starts with the
                                    ' company name header.
                                    Assert.Equal(choice Is inv.radtaxinv, text.StartsWith("[sheet1]" & vbLf & CompanyNam & vbTab))
                                Next
                            End Sub)
    End Sub

    <Fact>
    Public Sub InvoiceWithAnEmptyDiscountBoxTakesNothingOff()
        Saved("990013", "PKT-INV-13", "PKT-J", 2)
        OnInvoice("990013", Sub(inv)
                                ' The discount is ticked but left empty. It counts as no discount,
                                ' so the total stays the full 160.
                                inv.CheckBox1.Checked = True : inv.TextBox1.Text = ""
                                Dim t = DateTime.Now
                                Fire(inv.Button4, "Click")
                                Assert.Contains(vbLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "160" & vbLf, Report("Invoice_", t))
                            End Sub)
    End Sub

    <Fact>
    Public Sub ShipmentInvoiceWithoutRatesCountsEachCarpetOnce()
        Saved("990014", "PKT-INV-14", "PKT-U", 2)
        OnInvoice("990014", Sub(inv)
                                ' Picks the quality/design/size layout without rates and records
                                ' the invoice through CheckBox5.
                                inv.radqltdgnsz.Checked = True : inv.CheckBox7.Checked = True
                                inv.RadioButton11.Checked = True
                                inv.CheckBox5.Checked = True
                                Fire(inv.Button4, "Click")
                            End Sub)
        ' Two carpets of 40 sq ft must give 2 pieces and 80 area, so each carpet is counted once
        ' and not once per line.
        Assert.Equal("2|80", Sql("select concat(totalpieces,'|',area) from invoice where invoiceno='PKT-INV-14'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ShippingInstructionNamesTheConsigneeAndTheInvoice()
        Saved("990012", "PKT-INV-12", "PKT-H", 1)
        OnInvoice("990012", Sub(inv)
                                ' Button17 shows the shipping instruction panel. RadioButton6
                                ' chooses the shpinstr2 form that Button20 writes.
                                Fire(inv.Button17, "Click")
                                Assert.True(inv.Panel15.Visible)
                                inv.RadioButton6.Checked = True
                                Dim t = DateTime.Now
                                Fire(inv.Button20, "Click")
                                Dim text = Report("shpinstr2_", t)
                                Assert.Contains(vbTab & "PKT-INV-12" & vbLf, text)
                                ' The consignee comes from the packinginfo row that Saved wrote.
                                Assert.Contains(vbLf & "Consignee Ltd" & vbTab, text)
                            End Sub)
    End Sub
End Class
