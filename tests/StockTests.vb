Imports System.IO

''' <summary>Stock listing, stock reports and the stock summary.</summary>
Public Class StockTests
    ''' <summary>
    ''' Used as the stock and purchase date of every seeded row and compared with the date column
    ''' StockDetail shows; it is computed once per instance in dd/MM/yyyy form.
    ''' </summary>
    ReadOnly Today As String = Format(Date.Today, "dd/MM/yyyy")

    ''' <summary>
    ''' Order T14OS, quality T14Q / design T14D / colour T14C: finished T14-1, T14-2 in stock and
    ''' T14-3 packed (6.1x9 feet; T14-2 bought at 100, T14-3 at 50), raw T14-4 (200x300 meter, in
    ''' finishing process T14WASH), temporary T14-5 (4x6 feet), finishing stock T14-6 (3x5 feet,
    ''' not bought) and the returned carpet T14-7.
    ''' </summary>
    Public Sub New()
        Start()
        ' xUnit builds a fresh instance for each test, so this runs before every test. Leftovers
        ' of earlier runs, including rows a test added or edited such as T14-8 or T14-G1, are
        ' removed by the T14- prefix before the fixed set is inserted again.
        For Each t In {"finishedstock", "rawstock", "tempstock", "finishingstock", "purchase", "purchase_ret", "finishing10"}
            Sql("delete from " & t & " where baleno like 'T14-%'")
        Next
        ' Packing rows keep the carpet number in carpetno, while their baleno holds '1', so they
        ' are cleared by carpetno and list number instead of by the prefix.
        Sql("delete from packingdetail where carpetno like 'T14-%'")
        Sql("delete from packinggeneral where packinglistno = 'T14PL'")
        Sql("delete from finishingtype where finishingname = 'T14WASH'")
        For Each b In {1, 2, 3}
            ' Parameters fill @p0 to @p3 in order: bale number, in-stock flag, date and serial.
            ' Only T14-3 gets 0, which keeps it out of the plain listing and leaves it for the
            ' packed option.
            Sql("insert into finishedstock values ('T14OS', @p0, 'T14Q', 'T14D', '6.1x9', 'T14C', 'Rect', @p1, 'F', '', '', @p2, @p3)", "T14-" & b, If(b = 3, 0, 1), Today, b)
        Next
        ' This raw bale is sized in metres, and the reports give it area 6.00, against 54.75 for a
        ' 6.1x9 feet bale.
        Sql("insert into rawstock values ('T14OS', 'T14-4', 'T14Q', 'T14D', '200x300', 'T14C', 'Rect', 1, 'M', '', '', @p0, '4')", Today)
        Sql("insert into tempstock values ('T14OS', 'T14-5', 'T14Q', 'T14D', '4x6', 'T14C', 'Rect', 1, 'F', '', '', @p0, '5')", Today)
        Sql("insert into finishingstock values ('T14OS', 'T14-6', 'T14Q', 'T14D', '3x5', 'T14C', 'Rect', 1, 'F', '', '', @p0, '6')", Today)
        ' The process's second column '10' matches the finishing10 table. The finishing10 row
        ' below puts T14-4 in that process, so the all-stocks report lists the bale both as raw
        ' stock and under T14WASH.
        Sql("insert into finishingtype values ('T14WASH', '10')")
        Sql("insert into finishing10 (osno, baleno, instock) values ('T14OS', 'T14-4', 1)")
        ' Each triple is bale, rate and serial. T14-1 and T14-6 have no purchase row, so they list
        ' with rate 0 and amount 0. T14-7 is bought at 10 and returned below and has no stock row,
        ' so it shows in no listing, but the three purchases give the summary's purchase quantity
        ' of 3.
        For Each p In {({"T14-2", "100", "2"}), ({"T14-3", "50", "3"}), ({"T14-7", "10", "7"})}
            Sql("insert into purchase values ('T14OS', @p0, 'T14CH', @p1, 'T14SUP', 'T14Q', 'T14D', '6x9', 'T14C', @p2, 'F', 0, 'Rect', '', '', '', @p3)", Today, p(0), p(1), p(2))
        Next
        Sql("insert into purchase_ret (osno, dat, challan, baleno, quality, design, siz, color, len, sno) values ('T14OS', @p0, 'T14CH', 'T14-7', 'T14Q', 'T14D', '6x9', 'T14C', 'F', '7')", Today)
        ' Links T14-3 to packing list T14PL dated today; the packed option lists only this bale,
        ' at 6.08 x 50 = 304.
        Sql("insert into packingdetail (baleno, quality, design, color, size, carpetno, quantity, packinglistno, tno) values ('1', 'T14Q', 'T14D', 'T14C', '6.1x9', 'T14-3', 1, 'T14PL', '3')")
        Sql("insert into packinggeneral (packinglistno, packingdate) values ('T14PL', @p0)", Today)
    End Sub

    ''' <summary>
    ''' Each item becomes its sub-item texts joined by '|'. A blank ten-column separator row
    ''' therefore reads as nine bare pipes, and an empty value shows as two adjacent pipes.
    ''' </summary>
    Private Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>The newest report in Common Files\XL_report whose name starts so.</summary>
    Private Function Report(prefix As String) As String
        ' The last file by write time is taken, so a report written by the current click wins over
        ' older files of the same prefix; Last throws when no file matches, which fails the test.
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        Return File.ReadAllText(Directory.GetFiles(dir, prefix & "*").OrderBy(Function(x) File.GetLastWriteTime(x)).Last())
    End Function

    ''' <summary>StockDetails' Show Stock with the quality filter and the given option ticked.</summary>
    Private Function Listing(tick As Func(Of StockDetails, CheckBox)) As StockDetails
        ' Show All Stock is clicked before the filter is set, and the option is ticked before
        ' Button4, so the list that Button4 builds reflects both; passing Nothing gives the plain
        ' listing.
        Dim f As New StockDetails
        f.Show()
        Fire(f.btnShowAllStock, "Click")
        f.cmbqlty.Text = "T14Q"
        If tick IsNot Nothing Then tick(f).Checked = True
        Fire(f.Button4, "Click")
        Return f
    End Function

    ''' <summary>
    ''' Runs open, which shows a dialog of type T, then the steps on that dialog once it is open
    ''' (message boxes meanwhile answered Yes), and closes it.
    ''' </summary>
    Private Sub InDialog(Of T As Form)(open As Action, steps As Action(Of T))
        ' Run is given the opener, the Yes answer and a handler for each dialog that appears. A
        ' dialog of type T gets its steps queued with BeginInvoke, so they run from its message
        ' loop, and it is closed after them. Any other dialog is closed by setting DialogResult to
        ' Yes, which ends a modal form.
        Run(open, DialogResult.Yes, Sub(d)
                                        If TypeOf d Is T Then
                                            d.BeginInvoke(Sub()
                                                              steps(DirectCast(d, T))
                                                              d.Close()
                                                          End Sub)
                                        Else
                                            d.DialogResult = DialogResult.Yes
                                        End If
                                    End Sub)
    End Sub

    ''' <summary>InDialog for the dialog a StockDetails button opens.</summary>
    Private Sub FromListing(Of T As Form)(button As Func(Of StockDetails, Button), steps As Action(Of T))
        ' The listing is kept shown while the dialog it opens runs and is closed only after
        ' InDialog returns.
        Dim f As New StockDetails
        f.Show()
        InDialog(Sub() Fire(button(f), "Click"), steps)
        f.Close()
    End Sub

    ''' <summary>The sheet rows of a report as lists of cells (row 1 first).</summary>
    Private Function Cells(text As String) As List(Of String())
        ' The first text line is dropped, so sheet row n sits at index n - 1; the header and
        ' formula checks below rely on this offset. Each line keeps its own cell count, so rows
        ' can differ in length.
        Return text.Split(vbLf).Skip(1).Select(Function(l) l.Split(vbTab)).ToList()
    End Function

    <Fact>
    Public Sub ShowStockListsInStockBalesWithRateAndAmountAndExportsThem()
        Dim p As New Purchasecarpet
        p.Show()
        Dim seen As String() = Nothing
        ' Button6 of Purchasecarpet opens StockDetails as a dialog; the listing is read and
        ' exported inside it, before it closes.
        InDialog(Of StockDetails)(Sub() Fire(p.Button6, "Click"), Sub(f)
                                                                      Fire(f.btnShowAllStock, "Click")
                                                                      f.cmbqlty.Text = "T14Q"
                                                                      Fire(f.Button4, "Click")
                                                                      seen = Rows(f.ListView1)
                                                                      Fire(f.btnprinttoexcel, "Click")
                                                                  End Sub)
        p.Close()
        ' T14-1 has rate 0, so its amount is 0, and T14-2 gives 6.08 x 100 = 608. The not-in-stock
        ' T14-3 and the raw, temporary and finishing bales are left out. A blank row precedes the
        ' Total, which counts 2 pieces, area 6.08 + 6.08 = 12.16 and amount 608.
        Assert.Equal({"T14OS|T14-1|T14Q|T14D|T14C|6.1x9|Rect|6.0800|0|0.0000", "T14OS|T14-2|T14Q|T14D|T14C|6.1x9|Rect|6.0800|100|608.0000", "|||||||||", "|Total |2|||||12.1600||608.0000"}, seen)
        Dim text = Report("AllFinishedStock_")
        Assert.Contains("All Finished Stock", text)
        ' The export puts a serial before each listing row, here 2 for T14-2, and keeps the
        ' listing's values and decimals.
        Assert.Contains(String.Join(vbTab, "2", "T14OS", "T14-2", "T14Q", "T14D", "T14C", "6.1x9", "Rect", "6.0800", "100", "608.0000"), text)
        Assert.Contains(String.Join(vbTab, "", "", "Total ", "2", "", "", "", "", "12.1600", "", "608.0000"), text)
    End Sub

    <Fact>
    Public Sub ShowStockGivesABaleWithoutASizeNoAreaOrAmountOfTheBaleBefore()
        Sql("insert into finishedstock values ('T14OS', 'T14-8', 'T14Q', 'T14D', '', 'T14C', 'Rect', 1, 'F', '', '', @p0, '8')", Today)
        Sql("insert into purchase values ('T14OS', @p0, 'T14CH', 'T14-8', 'T14SUP', 'T14Q', 'T14D', '', 'T14C', 100, 'F', 0, 'Rect', '', '', '', '8')", Today)
        Dim f = Listing(Nothing)
        ' Skip(2) drops T14-1 and T14-2. T14-8 has rate 100 but area and amount 0.0000 instead of
        ' T14-2's 6.08 and 608. The Total rises to 3 pieces while area and amount stay 12.16 and
        ' 608.
        Assert.Equal({"T14OS|T14-8|T14Q|T14D|T14C||Rect|0.0000|100|0.0000", "|||||||||", "|Total |3|||||12.1600||608.0000"}, Rows(f.ListView1).Skip(2))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowStockOptionsListFinishingPackedAndAllBales()
        ' With raw / finishing: the unbought finishing bale takes no rate from the bale before it.
        Dim f = Listing(Function(x) x.CheckBox1)
        ' After the two finished bales, the finishing bale T14-6 of size 3x5 lists with area 1.67,
        ' rate 0 and amount 0, and its row is painted LightPink.
        Assert.Equal("T14OS|T14-6|T14Q|T14D|T14C|3x5|Rect|1.6700|0|0.0000", Rows(f.ListView1)(2))
        Assert.Equal(Drawing.Color.LightPink, f.ListView1.Items(2).BackColor)
        f.Close()
        f = Listing(Function(x) x.CheckBox2)
        ' Only the packed T14-3 remains, at rate 50: amount 6.08 x 50 = 304, and the Total counts
        ' 1 piece.
        Assert.Equal({"T14OS|T14-3|T14Q|T14D|T14C|6.1x9|Rect|6.0800|50|304.0000", "|||||||||", "|Total |1|||||6.0800||304.0000"}, Rows(f.ListView1))
        f.Close()
        f = Listing(Function(x) x.CheckBox3)
        ' Blank bale cells are filtered out, leaving the three finished bales, packed or not, and
        ' the Total row. Index 4 is that Total row, after three bales and the blank row, and its
        ' count is 3.
        Assert.Equal({"T14-1", "T14-2", "T14-3", "Total "}, f.ListView1.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text <> "").Select(Function(i) i.SubItems(1).Text))
        Assert.Equal("Rate|Amount", f.ListView1.Columns(8).Text & "|" & f.ListView1.Columns(9).Text)
        Assert.Equal("3", f.ListView1.Items(4).SubItems(2).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowStockByOrderAndDesignAloneListsTheirBalesInEachOption()
        ' Order number and design without quality: a pattern none of the listed filter branches names
        Dim seen As New List(Of String)
        ' Nothing stands for the plain listing. The other entries tick each option in turn on a
        ' fresh form, so no tick carries over between runs.
        Dim ticks As Func(Of StockDetails, CheckBox)() = {Nothing, Function(x) x.CheckBox1, Function(x) x.CheckBox2, Function(x) x.CheckBox3}
        For Each tick In ticks
            Dim f As New StockDetails
            f.Show()
            Fire(f.btnShowAllStock, "Click")
            f.cmbosno.Text = "T14OS"
            f.cmbdgn.Text = "T14D"
            If tick IsNot Nothing Then tick(f).Checked = True
            Fire(f.Button4, "Click")
            ' Only bale numbers with the T14- prefix are kept, which drops the blank and Total
            ' rows.
            seen.Add(String.Join(",", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).Where(Function(b) b.StartsWith("T14-"))))
            f.Close()
        Next
        ' Plain gives the in-stock finished bales, CheckBox1 adds the finishing bale T14-6,
        ' CheckBox2 gives the packed T14-3 alone, and CheckBox3 gives all three finished bales.
        Assert.Equal({"T14-1,T14-2", "T14-1,T14-2,T14-6", "T14-3", "T14-1,T14-2,T14-3"}, seen)
    End Sub

    <Fact>
    Public Sub StockDetailShowsTheCarpetInEachStock()
        Dim seen As String() = Nothing
        ' T14-4 sits both in rawstock and in the T14WASH process, yet a single row is expected:
        ' its raw stock, in stock (Yes), dated today.
        FromListing(Of StockDetail)(Function(f) f.Button5, Sub(d)
                                                             d.txtcarpetno.Text = "T14-4"
                                                             Fire(d.Button1, "Click")
                                                             seen = Rows(d.ListView1)
                                                         End Sub)
        Assert.Equal({"Raw|T14OS|T14Q|T14D|200x300|T14C|Rect|Yes|" & Today}, seen)
    End Sub

    <Fact>
    Public Sub EditStockUpdatesAndDeletesTheCarpetsRow()
        Dim found As String = ""
        FromListing(Of Edit_Stock)(Function(f) f.Button2, Sub(d)
                                                            ' T14-5 is found in tempstock, and its colour and
                                                            ' in-stock flag are changed and saved with Button2.
                                                            ' Then T14-1 is loaded and Button3 deletes it, with
                                                            ' any confirmation answered Yes by InDialog.
                                                            d.txtcarpetno.Text = "T14-5"
                                                            Fire(d.Button1, "Click")
                                                            found = d.lblstock.Text & "|" & d.txtsiz.Text & "|" & d.chkinstock.Checked
                                                            d.txtcolor.Text = "T14C2"
                                                            d.chkinstock.Checked = False
                                                            Fire(d.Button2, "Click")
                                                            d.txtcarpetno.Text = "T14-1"
                                                            Fire(d.Button1, "Click")
                                                            Fire(d.Button3, "Click")
                                                        End Sub)
        Assert.Equal("tempstock|4x6|True", found)
        ' The save wrote the new colour and instock 0 and left the quality as it was.
        Assert.Equal("T14C2|0|T14Q", String.Join("|", Sql("select color, instock, quality from tempstock where baleno = 'T14-5'").Rows(0).ItemArray))
        Assert.Equal(0, Sql("select * from finishedstock where baleno = 'T14-1'").Rows.Count)
    End Sub

    <Fact>
    Public Sub QualityWiseReportCountsInStockPiecesAndArea()
        Dim seen As String() = Nothing
        FromListing(Of finished_QltyWise_report)(Function(f) f.Button7, Sub(d) seen = Rows(d.ListView1))
        ' Two in-stock T14Q pieces of 54.75 each give 109.5; the packed T14-3 is not counted.
        Assert.Contains("T14Q|2|109.5", seen)
    End Sub

    <Fact>
    Public Sub AllStocksByCarpetNoWithRawTempAndTheTickedFinishingProcess()
        ' Button6 opens StockReport. The three option boxes, the T14WASH entry and RadioButton20
        ' are all set before Button35 exports.
        FromListing(Of StockReport)(Function(f) f.Button6, Sub(r)
                                                             r.CheckBox10.Checked = True
                                                             r.CheckBox12.Checked = True
                                                             r.CheckBox11.Checked = True
                                                             r.CheckedListBox1.SetItemChecked(r.CheckedListBox1.Items.IndexOf("T14WASH"), True)
                                                             r.RadioButton20.Checked = True
                                                             Fire(r.Button35, "Click")
                                                         End Sub)
        Dim text = Report("Print All Stocks_")
        For Each line In {"T14-1|T14Q|T14D|T14C|6.1x9|54.75|T14OS", "T14-5|T14Q|T14D|T14C|4x6|24.00|T14OS"}
            Assert.Contains(line.Replace("|", vbTab), text)
        Next
        ' T14-4 once as raw stock and once in the finishing process
        Assert.Equal(2, Cells(text).Where(Function(c) String.Join("|", c.Skip(2).Take(7)) = "T14-4|T14Q|T14D|T14C|200x300|6.00|T14OS").Count())
        Assert.Contains("Report For Finishing Process By    T14WASH", text)
    End Sub

    <Fact>
    Public Sub AllStocksByQuantityTakesEachRowsUnit()
        Dim r As New StockReport
        r.Show()
        r.CheckBox10.Checked = True
        r.CheckBox12.Checked = True
        r.RadioButton18.Checked = True
        Fire(r.Button35, "Click")
        Dim text = Report("Print All Stocks_")
        For Each line In {"T14Q|T14D|T14C|6.1x9|2|109.50", "T14Q|T14D|T14C|200x300|1|6.00", "T14Q|T14D|T14C|4x6|1|24.00"}
            ' Quantity rows start with two empty cells. The 6.1x9 line sums 2 pieces to 109.50,
            ' while the metre-sized 200x300 gives 6.00 and the temporary 4x6 gives 24.00.
            Assert.Contains(vbTab & vbTab & line.Replace("|", vbTab), text)
        Next
        r.Close()
    End Sub

    <Fact>
    Public Sub StockByQualityDesignAndColourOfPickedValues()
        Dim r As New StockReport
        r.Show()
        ' A value is picked in the list, Button12 is clicked and Button11 prints. Only the
        ' in-stock finished T14-1 and T14-2 count: 2 pieces, 6.08 + 6.08 = 12.16; design and
        ' colour repeat the pattern with their own lists and buttons.
        r.RadioButton5.Checked = True
        r.ListBox1.SelectedItem = "T14Q"
        Fire(r.Button12, "Click")
        Fire(r.Button11, "Click")
        Assert.Contains(String.Join(vbTab, "", "", "", "", "T14Q", "2", "12.16"), Report("Print Stock By Quality_"))
        r.RadioButton6.Checked = True
        r.ListBox4.SelectedItem = "T14D"
        Fire(r.Button19, "Click")
        Fire(r.Button20, "Click")
        Assert.Contains(String.Join(vbTab, "", "", "", "", "T14D", "2", "12.16"), Report("Print Stock By Design_"))
        r.RadioButton9.Checked = True
        r.ListBox6.SelectedItem = "T14C"
        Fire(r.Button24, "Click")
        Fire(r.Button25, "Click")
        Assert.Contains(String.Join(vbTab, "", "", "", "", "T14C", "2", "12.16"), Report("Print Stock By Color_"))
        r.Close()
    End Sub

    <Fact>
    Public Sub StockBySizeQuantityAndCarpetNo()
        Dim r As New StockReport
        r.Show()
        r.RadioButton12.Checked = True
        r.ListBox8.SelectedItem = "6.1x9"
        Fire(r.Button29, "Click")
        Fire(r.Button30, "Click")
        Dim text = Report("Print Stock By Size_")
        ' Only 6.1x9 was picked, so the Grand Total line equals that size's line: 2 pieces, 2 x
        ' 54.75 = 109.5.
        Assert.Contains(String.Join(vbTab, "", "", "", "", "6.1x9", "2", "109.5"), text)
        Assert.Contains(String.Join(vbTab, "", "", "", "", "Grand Total:", "2", "109.5"), text)
        r.RadioButton17.Checked = True
        Fire(r.Button30, "Click")
        ' With RadioButton17 the same print button writes the chart-style report, where the
        ' quality cell carries a leading space.
        Assert.Contains(String.Join(vbTab, "T14-2", " T14Q", "T14D", "T14C", "6.1x9", "54.75", "T14OS"), Report(" Chart_stk_Report_"))
        r.Close()
    End Sub

    <Fact>
    Public Sub SizeChartsCountPiecesPerSizeWithFormulaTotals()
        Dim r As New StockReport
        r.Show()
        r.CheckBox10.Checked = True
        Fire(r.Button35, "Click")
        Dim rows = Cells(Report(" Chart_stk_Report_"))
        ' Sizes head the chart from column 3, with the length at index 3 and the breadth at index
        ' 4, and col returns the zero-based column whose pair matches, such as 6.1 over 9. It
        ' reads rows each time it is called, so after rows is reassigned below it searches the new
        ' report.
        Dim col = Function(l As String, b As String) Enumerable.Range(3, rows(3).Length - 3).First(Function(c) rows(3)(c) = l AndAlso rows(4)(c) = b)
        Dim mine = rows.First(Function(c) c(0) = " T14Q" AndAlso c(1) = "T14D" AndAlso c(2) = "T14C")
        ' T14Q/T14D/T14C has 2 pieces of 6.1x9 and 1 of 200x300.
        Assert.Equal("2|1", mine(col("6.1", "9")) & "|" & mine(col("200", "300")))
        Dim pcs = rows.FindIndex(Function(c) c(2) = "Pcs.")
        ' Num2Alpha is given the 1-based sheet column (col + 1) twice, and the first element of
        ' its result is taken as the column letter used in the formulas.
        Dim letter = New Num2Aplha.Num2Alpha().Num2Alpha(col("6.1", "9") + 1, col("6.1", "9") + 1)(0)
        ' The Pcs. row at index pcs is sheet row pcs + 1, so the sum runs from sheet row 6 to the
        ' row just above it. The next row multiplies that count by the size's area of 6.08.
        Assert.Equal("=sum(" & letter & "6:" & letter & pcs & ")", rows(pcs)(col("6.1", "9")))
        Assert.Equal("=6.08*" & letter & (pcs + 1), rows(pcs + 1)(col("6.1", "9")))
        ' Chart of finished and finishing stock (Print Raw/Finished, Chart Wise)
        r.RadioButton23.Checked = True
        ' The finished and finishing chart counts T14-6 under 3x5 beside the two 6.1x9 bales.
        Fire(r.Button2, "Click")
        rows = Cells(Report(" Chart_stk_Report_"))
        mine = rows.First(Function(c) c(0) = " T14Q" AndAlso c(1) = "T14D" AndAlso c(2) = "T14C")
        Assert.Equal("2|1", mine(col("6.1", "9")) & "|" & mine(col("3", "5")))
        r.Close()
    End Sub

    <Fact>
    Public Sub RawAndFinishedByCarpetNo()
        Dim r As New StockReport
        r.Show()
        Fire(r.Button2, "Click")
        Dim text = Report("Print All Stocks_")
        ' Button2 with no options set lists finished and finishing bales by carpet number after
        ' two empty cells, with 54.75 for 6.1x9 and 15.00 for 3x5.
        Assert.Contains(String.Join(vbTab, "", "", "T14-2", "T14Q", "T14D", "T14C", "6.1x9", "54.75", "T14OS"), text)
        Assert.Contains(String.Join(vbTab, "", "", "T14-6", "T14Q", "T14D", "T14C", "3x5", "15.00", "T14OS"), text)
        r.Close()
    End Sub

    <Fact>
    Public Sub AllStocksHeadsAndTotalsEachFinishingProcessOnItsOwn()
        ' A second process, T14DRY, shares the '10' of T14WASH. Deleting it first keeps the insert
        ' from doubling it, and the Finally removes it so later process lists do not show it.
        Sql("delete from finishingtype where finishingname = 'T14DRY'")
        Sql("insert into finishingtype values ('T14DRY', '10')")
        Try
            Dim r As New StockReport
            r.Show()
            r.CheckBox9.Checked = False
            r.CheckBox12.Checked = True
            r.CheckBox11.Checked = True
            For Each p In {"T14WASH", "T14DRY"}
                r.CheckedListBox1.SetItemChecked(r.CheckedListBox1.Items.IndexOf(p), True)
            Next
            r.RadioButton20.Checked = True
            Fire(r.Button35, "Click")
            r.Close()
            Dim rows = Cells(Report("Print All Stocks_"))
            ' Lines may have fewer cells than a wanted index, so at gives an empty string instead
            ' of throwing.
            Dim at = Function(c As String(), i As Integer) If(i < c.Length, c(i), "")
            Assert.Contains(rows, Function(c) at(c, 1) = "Report For Temp Stock")
            ' Each process has its own heading, and its Total counts only its own rows.
            For Each p In {"T14WASH", "T14DRY"}
                Dim h = rows.FindIndex(Function(c) at(c, 1) = "Report For Finishing Process By    " & p)
                Assert.True(h >= 0, p)
                ' Searching from the heading finds that section's own Total. The rows between the
                ' heading and the Total that have a non-empty third cell are counted, and the
                ' count must equal the Total's sixth cell; two such rows need a count of 2.
                Dim t = rows.FindIndex(h, Function(c) at(c, 2) = "Total")
                Assert.Equal(rows.Skip(h + 1).Take(t - h - 1).Count(Function(c) at(c, 2) <> "").ToString(), at(rows(t), 5))
            Next
        Finally
            Sql("delete from finishingtype where finishingname = 'T14DRY'")
        End Try
    End Sub

    <Fact>
    Public Sub StockByCarpetNoGivesPieceUnitRowsTheirOwnArea()
        ' These rows use unit 'P'. Both print with area 1.00 whatever their size, in the
        ' temporary-stock print and in Button2's raw/finished print, and the constructor's prefix
        ' delete removes them before the next test.
        Sql("insert into tempstock values ('T14OS', 'T14-G1', 'T14Q', 'T14D', '4x6', 'T14C', 'Rect', 1, 'P', '', '', @p0, 'G1')", Today)
        Sql("insert into finishingstock values ('T14OS', 'T14-G2', 'T14Q', 'T14D', '3x5', 'T14C', 'Rect', 1, 'P', '', '', @p0, 'G2')", Today)
        Dim r As New StockReport
        r.Show()
        r.CheckBox12.Checked = True
        r.RadioButton20.Checked = True
        Fire(r.Button35, "Click")
        Assert.Contains(String.Join(vbTab, "T14-G1", "T14Q", "T14D", "T14C", "4x6", "1.00", "T14OS"), Report("Print All Stocks_"))
        Fire(r.Button2, "Click")
        Assert.Contains(String.Join(vbTab, "T14-G2", "T14Q", "T14D", "T14C", "3x5", "1.00", "T14OS"), Report("Print All Stocks_"))
        r.Close()
    End Sub

    <Fact>
    Public Sub SizeChartOfAnOrderForPickedSizesOrNone()
        Dim r As New StockReport
        r.Show()
        r.RadioButton12.Checked = True
        r.ListBox8.SelectedItem = "6.1x9"
        Fire(r.Button29, "Click")
        r.RadioButton13.Checked = True
        ' RadioButton13 with T14OS limits the chart to that order and the picked 6.1x9, so its
        ' first size column is 6.1 over 9 with 2 pieces.
        r.ComboBox2.Text = "T14OS"
        Fire(r.Button30, "Click")
        Dim rows = Cells(Report(" Chart_stk_Report_"))
        Assert.Equal({"6.1", "9"}, {rows(3)(3), rows(4)(3)})
        Assert.Equal("2", rows.First(Function(c) c(0) = " T14Q" AndAlso c(1) = "T14D" AndAlso c(2) = "T14C")(3))
        ' Emptying ListBox7 leaves no size picked. Said is cleared so that Single sees only what
        ' this click produces, which must be exactly one message.
        r.ListBox7.Items.Clear()
        Said.Clear()
        Run(Sub() Fire(r.Button30, "Click"))
        Assert.Contains("No stock found", Said.Single())
        r.Close()
    End Sub

    <Fact>
    Public Sub StockSummaryShowsPurchaseSaleReturnsClosingAndValue()
        ' The main window's menu item opens StockSummery's default instance, read through
        ' My.Forms. Choosing T14Q narrows the design list to T14D alone before Button2 shows the
        ' grid.
        Fire(New prntrec().CarpetPurchaseToolStripMenuItem, "Click")
        Dim f = My.Forms.StockSummery
        f.cmbgrade.SelectedItem = "T14Q"
        Assert.Equal({"T14D"}, f.ComboBox1.Items.Cast(Of String))
        Fire(f.Button2, "Click")
        Dim grid = DirectCast(f.ReportViewer1.Controls(0), DataGridView)
        Dim cell = Function(name As String) grid.Rows(0).Cells(name).Value.ToString()
        ' In the grid's first row, the Design column holds the quality T14Q, and Purqnty 3 matches
        ' the three T14Q purchases T14-2, T14-3 and T14-7.
        Assert.Equal("T14Q|0|3|1|1;0|1|4860", String.Join("|", {"Design", "Opstock", "Purqnty", "SaleQnty", "ProdQnty", "CloseStock", "StockVal"}.Select(cell)))
        f.Close()
    End Sub

    ''' <summary>
    ''' The stock summary of quality T14Q after ticking the given options in turn (each shows it again):
    ''' Qlty|Design|heading of its first row.
    ''' </summary>
    Private Function Summary(ParamArray ticks() As Func(Of StockSummery, RadioButton)) As String
        ' No button is clicked here: each tick shows the summary again, and the grid is read after
        ' the last one. Assigning to Summary sets the return value, so f can still be closed
        ' before the function returns.
        Fire(New prntrec().CarpetPurchaseToolStripMenuItem, "Click")
        Dim f = My.Forms.StockSummery
        f.cmbgrade.SelectedItem = "T14Q"
        For Each t In ticks
            t(f).Checked = True
        Next
        Dim row = DirectCast(f.ReportViewer1.Controls(0), DataGridView).Rows(0)
        Summary = String.Join("|", {"Qlty", "Design", "Companyad"}.Select(Function(c) row.Cells(c).Value.ToString()))
        f.Close()
    End Function

    <Fact>
    Public Sub DesignWiseShowsTheSummaryByColour()
        Dim s = Summary(Function(f) f.CheckBox1)
        ' Design Wise puts the colour in Qlty and the quality in Design, and its heading follows a
        ' ';' in Companyad.
        Assert.StartsWith("T14C|T14Q|", s)
        Assert.Contains(";Design Wise Stock Summery Of Grade T14Q", s)
    End Sub

    <Fact>
    Public Sub SizeWiseShowsTheSummaryBySize()
        Dim s = Summary(Function(f) f.RadioButton2)
        ' Size Wise puts the size in Qlty.
        Assert.StartsWith("6.1x9|T14Q|", s)
        Assert.Contains(";Size Wise Stock Summery Of Grade T14Q", s)
    End Sub

    <Fact>
    Public Sub ConstWiseShowsTheSummaryByQuality()
        ' CheckBox2 puts 1 in Qlty.
        Assert.StartsWith("1|T14Q|", Summary(Function(f) f.CheckBox2))
    End Sub

    <Fact>
    Public Sub QualityWiseShowsTheSummaryByQualityAgain()
        ' RadioButton1 after CheckBox1 drops the colour grouping: Qlty holds 1 again, under the
        ' Class Wise heading.
        Dim s = Summary(Function(f) f.CheckBox1, Function(f) f.RadioButton1)
        Assert.StartsWith("1|T14Q|", s)
        Assert.Contains(";Class Wise Stock Summery Of Grade T14Q", s)
    End Sub
End Class
