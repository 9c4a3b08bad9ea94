Imports System.IO

''' <summary>Carpet purchase, its bill and edit, bazar register and production status.</summary>
Public Class CarpetPurchaseTests
    Public Sub New()
        Start()
    End Sub

    ' A purchase bill 9161 of carpet T16A (5x8 feet = 40, rate 100, penalty 50; finished stock).
    Private Sub Bill()
        For Each t In {"purchase", "finishedstock", "rawstock", "tempstock", "purchase_ret", "carpetno"}
            ' The carpetno table keys on carpetno and every other table on baleno; both the T16
            ' prefix and the five-character numbers 16900 to 16909 are removed, so rows added by
            ' earlier runs cannot collide with the inserts below.
            Sql("delete from " & t & If(t = "carpetno", " where carpetno", " where baleno") & " like 'T16%' or " & If(t = "carpetno", "carpetno", "baleno") & " like '1690_'")
        Next
        ' The bill prices 5x8 feet, which is 40 square feet, at rate 100 with penalty 50. The
        ' bill-print test expects 40 x 100 = 4000 less 50 = 3950.
        Sql("insert into purchase values ('OS16','02/04/2026','9161','T16A','T16SUP','Q16','D16','5x8','RED',100,'F',50,'RECT','T16 ROAD','3','26','1')")
        ' A finishedstock row for T16A makes the carpet a known piece.
        ' KnownCarpetIsRefusedUnlessReturned depends on this row being present.
        Sql("insert into finishedstock values ('OS16','T16A','Q16','D16','5x8','RED','RECT',1,'F','','','02/04/2026','1')")
    End Sub

    ' Weaver T16W, slip T16S on order T16-OS line 1: 4 pieces Q16 / D16 / RED 5x8 feet issued, 2 received on
    ' 03/04/2026 (weaving rate 10, wool 0.5 a unit of area).
    Private Sub Weaving()
        ' Clearing by order number covers receipts, issues, rates, sheet lines and the order
        ' itself. Recreating them below then yields exactly one issue and one receipt for T16-OS.
        For Each t In {"recieved", "issueorder", "isudetails", "isumasterrate", "sheetdetails", "ordersheet"}
            Sql("delete from " & t & " where osno='T16-OS'")
        Next
        Sql("delete from contractor where cid='T16W'")
        Sql("delete from materialsetting2 where quality='Q16'")
        Sql("insert into contractor (cid, nam, street) values ('T16W','Weaver Sixteen','Loom Lane')")
        Sql("insert into ordersheet (osno, dat, buyercode, len) values ('T16-OS','01/04/2026','T16B','F')")
        Sql("insert into sheetdetails (osno, siz, design, color, quantity, tno, avgwt, quality) values ('T16-OS','5x8','D16','RED',2,1,'4','Q16')")
        ' The issue gives 4 pieces of 5x8 on slip T16S. The issue register expects 4 x 40 = 160
        ' area and 160 x 10 = 1600 wages from this row.
        Sql("insert into issueorder values ('T16W','T16-OS','01/04/2026',4,'1','T16S','F','1','2','30/04/2026','5x8','5x8','','','')")
        Sql("insert into isudetails values ('T16W','T16-OS','T16S','Q16','D16','RED','1','10','0')")
        Sql("insert into isumasterrate values ('T16W','T16-OS','T16S','10','0','0','Q16','D16','5x8')")
        ' Wool at 0.5 per unit of area gives the material column in the receive register: 80
        ' received square feet x 0.5 = 40.
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity) values ('Q16','D16','WOOL','W16',0.5)")
        ' The receipt of 2 pieces on 03/04/2026 leaves 2 of the 4 issued outstanding. The receive
        ' register shows 2 x 40 = 80 area at rate 10 = 800.
        Sql("insert into recieved values ('T16W','T16-OS','T16S','T16R1','1','30/04/2026','T16C',2,0,'',5,'5x8','03/04/2026','F',0,0)")
    End Sub

    Private Function Rows(lv As ListView) As String()
        ' Each list row becomes its subitem texts joined by "|". Empty subitems leave adjacent
        ' pipes, which the expected strings below spell out.
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' Rows of the newest Excel file in XL_report whose name starts with prefix.
    Private Function Report(prefix As String) As String()
        ' Exported workbooks are read from Common Files\XL_report under the application's startup
        ' folder.
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        ' The file with the latest write time among those matching the prefix is taken, so a
        ' report written by an earlier run is passed over. Last throws when no file matches.
        Return File.ReadAllLines(Directory.GetFiles(dir, prefix & "*").OrderBy(Function(x) File.GetLastWriteTime(x)).Last())
    End Function

    Private Function Register(mode As RadioButton, f As Bazar_Regester) As Bazar_Regester
        ' Checking the radio button picks which register the form lists before the dates are set.
        mode.Checked = True
        f.Datfrom.Value = New Date(2026, 4, 1)
        ' The range 1 to 30 April 2026 covers every fixture date used here: the bill on 02/04,
        ' receipts on 03/04 to 05/04, and packing on 04/04 and 05/04.
        f.Datto.Value = New Date(2026, 4, 30)
        Return f
    End Function

    ' The purchase form with carpet 16905 (Q16 / D16 / NAVY16, 5x8 feet at 10, penalty 15) in its list, picked into
    ' the carpet panel by a double-click.
    Private Function Picked() As Purchasecarpet
        ' The bill is laid down first so that the supplier and the carpet tables hold the known
        ' fixture state.
        Bill()
        Dim f As New Purchasecarpet
        f.Show()
        f.txtnameid.Text = "T16SUP" : f.radfeet.Checked = True
        f.txtcarpetno.Text = "16905" : f.cmbquality.Text = "Q16" : f.cmbdesign.Text = "D16" : f.cmbcolor.Text = "NAVY16"
        f.cmbsiz.Text = "5x8" : f.txtrate.Text = "10" : f.txtremarks.Text = "15"
        ' One carpet is listed, since no quantity is entered. It is listed at 5x8 = 40 x 10 = 400,
        ' less penalty 15.
        Run(Sub() Fire(f.btnaddlist, "Click"))
        f.ListView1.Items(0).Selected = True
        ' Double-clicking the selected row loads that carpet into Panel12 for the panel tests.
        Fire(f.ListView1, "DoubleClick")
        Return f
    End Function

    <Fact>
    Public Sub PurchaseEntryAddsConsecutiveCarpetsAndSavesPurchaseAndStock()
        Bill()
        Dim main As New prntrec
        ' Opening through the main menu item puts the form into My.Forms, where the next line
        ' picks it up.
        Fire(main.PurchaseCarpetToolStripMenuItem, "Click")
        Dim f = My.Forms.Purchasecarpet
        f.txtorderno.Text = "OS16" : f.txtchallan.Text = "9162" : f.txtnameid.Text = "T16SUP" : f.txtremark.Text = "T16 ROAD"
        f.radfeet.Checked = True
        f.txtcarpetno.Text = "16901" : f.cmbquality.Text = "Q16" : f.cmbdesign.Text = "D16" : f.cmbcolor.Text = "NAVY16"
        ' Quantity 2 makes the add button list two carpets, numbered on from 16901. Each is 40 x
        ' 10 = 400, less penalty 15 = 385.
        f.cmbsiz.Text = "5x8" : f.txtrate.Text = "10" : f.txtremarks.Text = "15" : f.txtqntt.Text = "2"
        Run(Sub() Fire(f.btnaddlist, "Click"))
        Assert.Equal({"16901|Q16|D16|5x8|NAVY16|40.00|10.00|400.00|No||15|385|23|T16 ROAD", "16902|Q16|D16|5x8|NAVY16|40.00|10.00|400.00|No||15|385|23|T16 ROAD"}, Rows(f.ListView1))
        Assert.True(f.btnsavedata.Enabled)
        f.ListView1.Items(1).Selected = True
        ' Removing the second selected row leaves only 16901, so exactly one carpet is saved
        ' below.
        Fire(f.BtnRemuv, "Click")
        Run(Sub() Fire(f.btnsavedata, "Click"))
        ' Choosing RadioRaw before the panel save sends the carpet to rawstock, not finishedstock.
        f.RadioRaw.Checked = True
        Run(Sub() Fire(f.btnpanelSave, "Click"))
        Dim row = Sql("select challan, sid, siz, rate, len, remarks, sno from purchase where baleno like '1690_'")
        ' Single confirms that only one purchase row of the 1690_ range reached the table, with
        ' serial number 1.
        Assert.Equal("9162|T16SUP|5x8|10|F|15|1", String.Join("|", row.Rows.Cast(Of DataRow).Single().ItemArray))
        Assert.Equal("1|F|Q16", String.Join("|", Sql("select instock, len, quality from rawstock where baleno='16901'").Rows(0).ItemArray))
        Assert.Equal(1, Sql("select * from carpetno where carpetno like '1690_'").Rows.Count)
        ' After saving, the list is emptied, ready for a fresh entry.
        Assert.Equal(0, f.ListView1.Items.Count)
        f.Close()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub KnownCarpetIsRefusedUnlessReturned()
        Bill()
        Dim f As New Purchasecarpet
        f.Show()
        ' T16A is already in finishedstock from Bill, so listing it as a new purchase must be
        ' refused.
        f.txtnameid.Text = "X" : f.txtcarpetno.Text = "T16A" : f.cmbquality.Text = "Q16" : f.cmbdesign.Text = "D16" : f.cmbcolor.Text = "RED" : f.cmbsiz.Text = "5x8"
        Said.Clear()
        Run(Sub() Fire(f.btnaddlist, "Click"))
        Assert.Contains("is Allready Exist in finishedstock", String.Join(" ", Said))
        Assert.Equal(0, f.ListView1.Items.Count)
        f.CheckBox1.Checked = True
        ' With CheckBox1 checked, Enter on the carpet number looks up the existing bill. Challan,
        ' supplier and rate are then filled from the purchase row inserted by Bill.
        Fire(f.txtcarpetno, "KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("9161|T16SUP|100", f.txtchallan.Text & "|" & f.txtnameid.Text & "|" & f.txtrate.Text)
        Run(Sub() Fire(f.btnaddlist, "Click"))
        Run(Sub() Fire(f.btnsavedata, "Click"))
        ' Saving a known carpet this way moves it into purchase_ret and removes its purchase row,
        ' as the two counts check.
        Run(Sub() Fire(f.btnpanelSave, "Click"))
        Assert.Equal(1, Sql("select * from purchase_ret where baleno='T16A'").Rows.Count)
        Assert.Equal(0, Sql("select * from purchase where baleno='T16A'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub PurchaseListPrintsToExcel()
        Bill()
        Dim f As New Purchasecarpet
        f.Show()
        f.CheckBox1.Checked = True
        f.txtchallan.Text = "9161"
        ' Enter on the challan number with CheckBox1 checked loads bill 9161 into the form for
        ' printing.
        Fire(f.txtchallan, "KeyDown", New KeyEventArgs(Keys.Enter))
        Fire(f.btnPrintToExcel, "Click")
        Dim xl = Report("Print_Purchasecarpet_")
        ' Row indexes are zero-based lines of the exported file. Tabs become pipes and trailing
        ' empty cells are trimmed.
        Assert.Equal("Date|" & f.cmbdat.Text & "|Challan No|9161", xl(6).Replace(vbTab, "|").TrimEnd("|"c))
        Assert.Equal("Order No|OS16|Name|T16SUP", xl(7).Replace(vbTab, "|").TrimEnd("|"c))
        ' The area cell of the printed line is empty; the rate 100 follows it.
        Assert.Equal("T16A|Q16|D16|5x8|RED||100", xl(10).Replace(vbTab, "|").TrimEnd("|"c))
        f.Close()
    End Sub

    <Fact>
    Public Sub EditPurchaseBillCorrectsPurchaseAndStock()
        Bill()
        ' The edit form reads the bill to edit from purchno. Closing the form resets it to an
        ' empty string, as checked at the end.
        purchno = "9161"
        Dim f As New Editpurchasecarpet
        f.Show()
        f.ListView1.Items(0).Selected = True
        ' Changing the size to 6x9 must reach both purchase and finishedstock, which the next two
        ' asserts check.
        f.txtsiz.Text = "6x9"
        f.txtrate.Text = "120"
        Run(Sub() Fire(f.btnupdate, "Click"))
        Dim row = Sql("select siz, rate from purchase where baleno='T16A'").Rows(0)
        Assert.Equal("6x9|120", row(0) & "|" & row(1))
        Assert.Equal("6x9", Sql("select siz from finishedstock where baleno='T16A'").Rows(0)(0))
        f.ListView1.Items(0).Selected = True
        ' The delete asks for confirmation, answered here with Yes. It removes the carpet from
        ' both purchase and finishedstock, so the summed count is 0.
        Run(Sub() Fire(f.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal(0, Sql("select * from purchase where baleno='T16A'").Rows.Count + Sql("select * from finishedstock where baleno='T16A'").Rows.Count)
        f.Close()
        Assert.Equal("", purchno)
    End Sub

    <Fact>
    Public Sub PurchaseBillShowsAmountsPenaltyAndTotal()
        Bill()
        Dim main As New prntrec
        Fire(main.CarpetPurchaseBillToolStripMenuItem, "Click")
        Dim f = My.Forms.PurchaseBillForm
        f.cmbchallan.Text = "9161"
        Fire(f.btnshow, "Click")
        Dim t As DataTable = f.ReportViewer1.LocalReport.DataSources(0).Value
        ' The report table holds one line per carpet and a Total line. Area 40 x rate 100 = 4000,
        ' less penalty 50 = 3950.
        Assert.Equal({"T16A|Q16|D16|5x8|RED|40.0000|100|4000.00|50|3950.00", "Total|||||40.0000||4000.00|50|3950.00"},
                     t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        ' The party label joins supplier, remark and bill date with two spaces between each.
        Assert.Equal("T16SUP  T16 ROAD  02/04/2026", f.lblparty.Text)
        f.Close()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub PurchaseRegisterListsAndExportsThePartysCarpets()
        Bill()
        Dim f As New Bazar_Regester
        f.Show()
        Register(f.RadioButton2, f)
        ' In purchase mode the id list offers the suppliers with bills in the chosen dates.
        Assert.Contains("T16SUP", f.cmbid.Items.Cast(Of String))
        f.cmbid.Text = "T16SUP"
        Fire(f.Button17, "Click")
        ' The register row ends with the bill's penalty 50 and its last column, 3.
        Assert.Equal({"02/04/2026|9161|OS16|T16A|Q16|D16|RED|5x8|T16SUP|1|40.0000|100|4000.00|50|3"}, Rows(f.ListView1))
        Fire(f.Button2, "Click")
        Dim xl = Report("Bazar_pur")
        ' Row 4 of the export carries the chosen id in its fourth cell.
        Assert.Equal("ID: T16SUP", xl(4).Split(vbTab)(3))
        Assert.Equal("02/04/2026|9161|OS16|T16A|Q16|D16|RED|5x8|T16SUP|1|40.0000|100|4000.00|50|3", xl(6).Replace(vbTab, "|").TrimEnd("|"c))
        Dim tot = xl(7).Split(vbTab)
        ' The total line sums pieces (1) and area (40) in cells 9 and 10; cell 14 holds 3.
        Assert.Equal("1|40|3", tot(9) & "|" & tot(10) & "|" & tot(14))
        f.Close()
    End Sub

    <Fact>
    Public Sub SaleRegisterPairsTheSaleWithItsPurchaseCost()
        Bill()
        Sql("delete from packingdetail where packinglistno='T16PL'")
        ' A sale of T16A at rate 20 on packing list T16PL. Its cost side comes from the 4000
        ' purchase made in Bill.
        Sql("insert into packingdetail (baleno, quality, design, color, size, carpetno, description, quantity, rate, orderno, packinglistno, pdat) values ('R1','Q16','D16','RED','5x8','T16A','F',1,20,'OS16','T16PL','04/04/2026')")
        Dim f As New Bazar_Regester
        f.Show()
        Register(f.RadioButton3, f)
        Assert.Contains("T16PL", f.cmbid.Items.Cast(Of String))
        f.cmbid.Text = "T16PL"
        Fire(f.Button17, "Click")
        ' The sale is 40 x 20 = 800. It is paired with the purchase area 40 and purchase amount 40
        ' x 100 = 4000 for the same carpet number.
        Assert.Equal("04/04/2026|R1|OS16|T16A|Q16|D16|RED|5x8|1|40.0000|20|800.00|R1|40.00|4000.00", Rows(f.ListView3).Single())
        Fire(f.Button2, "Click")
        ' Empty cells are dropped before comparing, so only the labelled totals remain: one piece,
        ' 40, 800, 40 and 4000.
        Assert.Equal("Total|1|40|800|40|4000", String.Join("|", Report("Bazar_pur")(7).Split(vbTab).Where(Function(c) c <> "")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SaleRegisterListsAPackingListOfTwoDatesOnceAndNoCostForAnUnboughtPiece()
        Bill()
        Sql("delete from packingdetail where packinglistno='T16PL'")
        Sql("insert into packingdetail (baleno, quality, design, color, size, carpetno, description, quantity, rate, orderno, packinglistno, pdat) values ('R1','Q16','D16','RED','5x8','T16A','F',1,20,'OS16','T16PL','04/04/2026')")
        ' T16C is packed a day later and has no purchase row, so its cost columns have nothing to
        ' pair with.
        Sql("insert into packingdetail (baleno, quality, design, color, size, carpetno, description, quantity, rate, orderno, packinglistno, pdat) values ('R2','Q16','D16','RED','5x8','T16C','F',1,20,'OS16','T16PL','05/04/2026')")
        Dim f As New Bazar_Regester
        f.Show()
        Register(f.RadioButton3, f).cmbid.Text = "T16PL"
        Fire(f.Button17, "Click")
        ' The packing list appears once per packed row even though it spans two dates. The
        ' unbought piece shows cost area 0 and amount 0.00.
        Assert.Equal({"04/04/2026|R1|OS16|T16A|Q16|D16|RED|5x8|1|40.0000|20|800.00|R1|40.00|4000.00",
                      "05/04/2026|R2|OS16|T16C|Q16|D16|RED|5x8|1|40.0000|20|800.00|R2|0|0.00"}, Rows(f.ListView3))
        f.Close()
    End Sub

    <Fact>
    Public Sub WeavingAndIssueRegistersWithMaterialAndWages()
        Weaving()
        Dim f As New Bazar_Regester
        f.Show()
        Register(f.RadioButton1, f)
        Assert.Contains("T16W", f.cmbid.Items.Cast(Of String))
        f.cmbid.Text = "T16W"
        ' Checking chkmatrl adds material to the weaving register. For the receipt that is 80 x
        ' 0.5 = 40.
        f.chkmatrl.Checked = True
        Fire(f.Button17, "Click")
        ' RadioButton1 lists receipts. The row shows the receipt date, weaver address, slip and
        ' receipt number, 2 pieces of 40 each = 80, wool 40, and wages 80 x 10 = 800.
        Assert.Equal("03/04/2026|T16W|Loom Lane|T16S|T16R1|Q16|D16 - RED|5x8|5|2|80|40|0.00|0.00|0.00|0.00|10|800.00||||||", Rows(f.ListView4).Single())
        Fire(f.Button2, "Click")
        ' The export's first data line, row 6, begins with the receipt date and weaver.
        Assert.StartsWith("03/04/2026" & vbTab & "T16W", Report("Bazar_")(6))
        Register(f.RadioButton4, f).cmbid.Text = "T16W"
        Fire(f.Button17, "Click")
        ' RadioButton4 lists issues by issue date 01/04/2026: 4 pieces = 160 area, and wages 160 x
        ' 10 = 1600.
        Assert.Equal("01/04/2026|T16W|Loom Lane|T16S|1|Q16|D16 - RED|5x8|0|4|160|0.00|0.00|0.00|0.00|0.00|10|1600.00||||||", Rows(f.ListView4).Single())
        f.Close()
    End Sub

    <Fact>
    Public Sub DayBookListsTheDaysPurchasesAndReceipts()
        Bill()
        Weaving()
        Dim f As New Bazar_Regester
        f.Show()
        Dim book As String() = Nothing
        ' Button3 opens the day book as a dialog. The handler reads two days from it, then closes
        ' it so the run can return.
        Run(Sub() Fire(f.Button3, "Click"), onDialog:=Sub(d)
                                                           Dim day = CType(d, DayBookCarpets)
                                                           day.dtpdate.Value = New Date(2026, 4, 2)
                                                           Fire(day.btnshow, "Click")
                                                           book = Rows(day.ListView1)
                                                           day.dtpdate.Value = New Date(2026, 4, 3)
                                                           Fire(day.btnshow, "Click")
                                                           book = book.Concat(Rows(day.ListView1)).ToArray()
                                                           day.Close()
                                                       End Sub)
        ' 02/04 yields the purchase of T16A and 03/04 the receipt T16R1. Each is labelled by its
        ' kind.
        Assert.Equal({"Purchased|T16A|OS16|T16SUP|Q16|D16|5x8|RED", "Received|T16R1|T16-OS|T16W|Q16|D16|5x8|RED"}, book)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductionStatusReportsEachReceivedOrderLineOnce()
        Weaving()
        ' A second receipt of 1 piece on the same slip makes 2 + 1 = 3 received of the 4 issued.
        Sql("insert into recieved values ('T16W','T16-OS','T16S','T16R2','1','30/04/2026','T16C',1,0,'',5,'5x8','04/04/2026','F',0,0)")
        Dim main As New prntrec
        Fire(main.CarpetBazarPrintToolStripMenuItem, "Click")
        Dim f = My.Forms.frmProductionStatusReport
        ' The buyer list is filled from order sheets, so T16B from Weaving must be offered.
        Assert.Contains("T16B", f.cmbbuyer.Items.Cast(Of String))
        f.Datfrom.Value = New Date(2026, 4, 1)
        f.Datto.Value = New Date(2026, 4, 30)
        f.cmbbuyer.Text = "T16B"
        Fire(f.btnshow, "Click")
        Dim rows As List(Of repProductionStatus) = f.ReportViewer1.LocalReport.DataSources(0).Value
        ' Each receipt gets its own serial row. Both carry the line total of 3 made and 4 - 3 = 1
        ' balance rather than each receipt's own count.
        Assert.Equal({"1|T16R1|Weaver Sixteen|T16S|4|3|1", "2|T16R2|Weaver Sixteen|T16S|4|3|1"},
                     rows.Select(Function(r) String.Join("|", r.SerialNo, r.Merchant, r.VendorName, r.JobOrderNo, r.OrderQty, r.QtyMfdUnFinish, r.QtyBalUnFinish)).ToArray())
        f.Close()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ProductionStatusShowsEachReceiptUnderTheSlipItCameOnWithItsLinesWastage()
        Weaving()
        Sql("delete from materialsetting where quality='Q16'")
        ' A wastage of 7 for the quality, design and colour is expected on each line of the
        ' report.
        Sql("insert into materialsetting (quality, design, color, material, submaterial, wastage) values ('Q16','D16','RED','WOOL','W16',7)")
        Sql("delete from contractor where cid='T16W2'")
        Sql("insert into contractor (cid, nam) values ('T16W2','Weaver Two')")
        Sql("insert into issueorder values ('T16W2','T16-OS','01/04/2026',2,'1','T16S2','F','3','4','30/04/2026','5x8','5x8','','','')")
        ' A second weaver's slip T16S2 issues 2 pieces and receives 1 on the same order line.
        Sql("insert into recieved values ('T16W2','T16-OS','T16S2','T16R3','1','30/04/2026','T16C2',1,0,'',5,'5x8','05/04/2026','F',0,0)")
        Dim f As New frmProductionStatusReport
        f.Show()
        f.Datfrom.Value = New Date(2026, 4, 1)
        f.Datto.Value = New Date(2026, 4, 30)
        f.cmbbuyer.Text = "T16B"
        Fire(f.btnshow, "Click")
        Dim rows As List(Of repProductionStatus) = f.ReportViewer1.LocalReport.DataSources(0).Value
        ' Each receipt is counted under its own slip. T16S has 2 of 4 made, balance 2; T16S2 has 1
        ' of 2 made, balance 1. Both show wastage 7.
        Assert.Equal({"1|T16R1|Weaver Sixteen|T16S|4|2|2|7", "2|T16R3|Weaver Two|T16S2|2|1|1|7"}, rows.Select(Function(r) String.Join("|", r.SerialNo, r.Merchant, r.VendorName, r.JobOrderNo, r.OrderQty, r.QtyMfdUnFinish, r.QtyBalUnFinish, r.Wastage)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub CarpetPanelUpdatesThePickedCarpetsRow()
        Dim f = Picked()
        Assert.True(f.Panel12.Visible)
        ' The panel receives the picked row's quality, design, size, colour and the rate formatted
        ' as 10.00.
        Assert.Equal("Q16|D16|5x8|NAVY16|10.00", String.Join("|", f.cmbPquality.Text, f.cmbPdesign.Text, f.cmbPsize.Text, f.cmbPcolor.Text, f.txtPrate.Text))
        f.cmbPsize.Text = "6x9" : f.cmbPcolor.Text = "RED16" : f.txtPrate.Text = "20"
        Fire(f.btnPupdate, "Click")
        ' The update recomputes the row: 6x9 = 54 x 20 = 1080, less penalty 15 = 1065. The remark
        ' shows as "--" because none was entered. The panel then hides.
        Assert.Equal({"16905|Q16|D16|6x9|RED16|54.00|20.00|1080.00|No||15|1065|23|--"}, Rows(f.ListView1))
        Assert.False(f.Panel12.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub CarpetPanelDeletesThePickedCarpet()
        Dim f = Picked()
        ' Deleting from the panel removes the picked row, which was the only one, and hides the
        ' panel.
        Fire(f.btnPdelete, "Click")
        Assert.Equal(0, f.ListView1.Items.Count)
        Assert.False(f.Panel12.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub UnitOptionWorksTheAreaOutAgain()
        Dim f As New Purchasecarpet
        f.Show()
        f.radfeet.Checked = True
        f.cmbsiz.Text = "5x8"
        ' In feet the area of 5x8 is 5 x 8 = 40.00.
        Assert.Equal("40.00", f.txtarea.Text)
        f.Rdyard.Checked = True
        ' Switching to yards recomputes from the same size: 40 / 9 = 4.444…, shown as 4.44.
        Assert.Equal("4.44", f.txtarea.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadImageShowsTheDesignPictureOfTheEntry()
        Dim png As New MemoryStream
        ' A 4x4 PNG is enough to give the viewer a picture to load.
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The image file is named from quality, design and colour joined by underscores, with the
        ' .img extension, in the image folder.
        File.WriteAllBytes(GetImageDir() & "Q16_D16_NAVY16.img", png.ToArray())
        Dim f As New Purchasecarpet
        f.Show()
        f.cmbquality.Text = "Q16" : f.cmbdesign.Text = "D16" : f.cmbcolor.Text = "NAVY16"
        Dim shown As String = Nothing
        Run(Sub() Fire(f.Button4, "Click"), onDialog:=Sub(d)
                                                         Dim p = CType(d, DesignImage)
                                                         ' The dialog's caption names the three keys, and the
                                                         ' picture box must hold an image.
                                                         shown = p.Label1.Text & "|" & (p.PictureBox1.Image IsNot Nothing)
                                                         d.Close()
                                                     End Sub)
        Assert.Equal("Quality : Q16   Design : D16   Colour : NAVY16|True", shown)
        f.Close()
    End Sub
    <Fact>
    Public Sub ProposedChallanFollowsTheLargestNumberPastAChallanThatIsNoNumber()
        Bill()
        ' A purchase whose challan is T16-X is not a number. The regexp leaves it out, so the
        ' expected value is the largest all-digit challan.
        Sql("insert into purchase values ('OS16','02/04/2026','T16-X','T16X','T16SUP','Q16','D16','5x8','RED',100,'F',0,'RECT','T16 ROAD','3','26','1')")
        Dim top = Sql("select max(cast(challan as unsigned)) from purchase where challan regexp '^[0-9]+$'").Rows(0)(0)
        Dim f As New Purchasecarpet
        f.Show()
        ' A new form proposes the next challan, one past that largest number.
        Assert.Equal(CStr(top + 1), f.txtchallan.Text)
        f.Close()
        ' The extra row is deleted after the check so later tests see only Bill's purchase.
        Sql("delete from purchase where baleno='T16X'")
    End Sub

    <Fact>
    Public Sub CarpetWithoutRateIsRefusedWithoutLeavingAHalfRow()
        Bill()
        Dim f As New Purchasecarpet
        f.Show()
        f.txtnameid.Text = "T16SUP" : f.radfeet.Checked = True
        f.txtcarpetno.Text = "16905" : f.cmbquality.Text = "Q16" : f.cmbdesign.Text = "D16" : f.cmbcolor.Text = "NAVY16"
        ' An empty rate must be refused with a message, and no row may be left in the list.
        f.cmbsiz.Text = "5x8" : f.txtrate.Text = ""
        Said.Clear()
        Run(Sub() Fire(f.btnaddlist, "Click"))
        Assert.NotEmpty(Said)
        Assert.Equal(0, f.ListView1.Items.Count)
        f.txtrate.Text = "10"
        Run(Sub() Fire(f.btnaddlist, "Click"))
        ' Once the rate is given, the same add yields one complete row: 40 x 10 = 400 across all
        ' 14 subitems.
        Assert.Equal("16905|10.00|400.00|14", String.Join("|", f.ListView1.Items(0).Text, f.ListView1.Items(0).SubItems(6).Text, f.ListView1.Items(0).SubItems(7).Text, f.ListView1.Items(0).SubItems.Count))
        f.Close()
    End Sub
End Class
