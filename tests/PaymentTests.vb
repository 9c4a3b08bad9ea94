Imports System.IO

''' <summary>Party ledgers, payment entry and payment lists.</summary>
Public Class PaymentTests
    Public Sub New()
        Start()
    End Sub

    ' Carpet supplier T17SUP: opening balance 100 (01/08/2026), challan 171 of one 5x8 feet carpet at 10
    ' (400, 20 deducted in remarks) on 02/08/2026, payment T17-1 of 150 on 03/08/2026.
    Private Sub Carpets()
        ' Each fixture deletes its own rows before inserting them, so a rerun against the same
        ' database starts from the same state. Every key carries the T17 prefix, so rows of other
        ' parties are not touched.
        Sql("delete from purchase where sid='T17SUP'")
        Sql("delete from payments where id like 'T17%'")
        Sql("delete from netbal where id like 'T17%'")
        ' The 5x8 size at rate 10 is what the assertions rest on. A 5x8 carpet is 40 sq ft, so the
        ' challan is worth 400, and the 20 deduction brings it to 380. With the opening 100, the
        ' ledger reaches 480 before the 150 payment brings it down to 330.
        Sql("insert into purchase values ('OS17','02/08/2026','171','T17A','T17SUP','Q17','D17','5x8','RED',10,'F',20,'RECT','','0','26','1')")
        Sql("insert into netbal values ('T17SUP','01/08/2026',100,'Opn.Balance','Purchase Carpet')")
        ' The fifth value is the party id that the payments queries filter on, and the sixth is
        ' the bill the payment is set against.
        Sql("insert into payments values ('03/08/2026','T17-1','By Cash',150,'T17SUP','171','adv','Purchase Carpet','03/08/2026')")
    End Sub

    ' The form as the main window's Payment Report opens it, for August 2026.
    Private Function Opened() As Payment_summery
        Dim f As New Payment_summery
        ' The form is shown before its dates are set, so the values are in place after the form's
        ' load has run and before any button is fired.
        f.Show()
        f.Datfrom.Value = New Date(2026, 8, 1)
        f.Datto.Value = New Date(2026, 8, 31)
        Return f
    End Function

    Private Function Rows(lv As ListView) As String()
        ' SubItems(0) of a ListViewItem is the item's own text, so the joined string starts with
        ' the first column. Splitting it on "|" therefore gives the columns in order, and Skip(1)
        ' drops the first one.
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' Rows of the newest file in XL_report whose name starts with prefix, cells joined by "|".
    ' The payment report, shown for the given dates, in each line's own unit.
    Private Function Report(from As Date, till As Date) As Payment_Report
        Dim r As New Payment_Report
        r.Show()
        r.Datfrom.Value = from
        r.Datto.Value = till
        r.ChkalMtr.Checked = False
        Return r
    End Function

    Private Function Newest(prefix As String) As String()
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        ' The newest match is chosen by last write time, so an export left by an earlier test with
        ' the same prefix is passed over once a new one is written. Tabs become "|" so that file
        ' lines compare the same way as Rows output.
        Return File.ReadAllLines(Directory.GetFiles(dir, prefix & "*").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()).Select(Function(l) l.Replace(vbTab, "|")).ToArray()
    End Function

    <Fact>
    Public Sub CarpetLedgerShowsPurchasesLessPaymentsAndOpensTheBill()
        Carpets()
        Dim f = Opened()
        ' With CheckBox4 left as the form sets it, the summary is bill-wise. The row shows challan
        ' 171, total 400, paid 170 (the 150 payment plus the 20 deduction), opening 0 and balance
        ' 400 − 170 = 230.
        Fire(f.Button2, "Click")
        Assert.Equal("T17SUP|171|400|170|0|230", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17SUP|")).Split("|"c).Skip(1).Take(6)))
        ' Unticked, the summary is party-wise instead. The challan column is 0 and the opening 100
        ' is counted, so the balance is 100 + 400 − 170 = 330.
        f.CheckBox4.Checked = False
        Fire(f.Button2, "Click")
        Dim mine = f.ListView1.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(1).Text = "T17SUP")
        Assert.Equal("T17SUP|0|400|170|100|330", String.Join("|", mine.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(6).Select(Function(s) s.Text)))
        mine.Selected = True
        ' Double-clicking the selected party row replaces the list with that party's ledger. It
        ' shows the opening 100, the bill at 400 less its 20 giving 380 and a running 480, and the
        ' payment row taking 150 to end at 330.
        Fire(f.ListView1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal({"01/08/2026|Opening Balance|Opn.Bal.|100|0.00|0.00|100|100",
                      "02/08/2026|5x8/D17/Q17/1 Pcs|171|400|20|0|380|480",
                      "03/08/2026|Pyt.Aganst P.Carpet  adv|T17-1|0|150|0|0|330"}, Rows(f.ListView1))
        Fire(f.Button1, "Click")
        Dim xl = Newest("Print_Party_Ledger")
        Assert.Equal({"T17SUP", " Ledger of Purchase Carpet From Date: 01/08/2026 To 31/08/2026", "Date| Name|Ch.No.|Tot. Amt.|Pay.Amt.|Tax.Amt.|Balance|Tot.Bal",
                      "02/08/2026|5x8/D17/Q17/1 Pcs|171|400|20|0|380|480"}, {xl(3), xl(4), xl(5), xl(7)}.Select(Function(l) l.TrimEnd("|"c)))
        ' Items(1) is the bill row of the ledger. Double-clicking it opens the purchase editor as
        ' a dialog, and the handler records its type and challan and then closes it so that Run
        ' can return.
        f.ListView1.Items(1).Selected = True
        Dim bill As String = ""
        Run(Sub() Fire(f.ListView1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)), onDialog:=Sub(d)
                                                                                                                   bill = d.GetType().Name & " " & CType(d, Editpurchasecarpet).cmbchallan.Text
                                                                                                                   d.Close()
                                                                                                               End Sub)
        Assert.Equal("Editpurchasecarpet 171", bill)
        f.Close()
    End Sub

    <Fact>
    Public Sub PayAddToListSavesPaymentsAndOpeningBalance()
        Carpets()
        ' This clears T17-1, whose party id is T17SUP, so the party starts with no payment. Its
        ' balance is then Cr 480 = 100 opening + 400 − 20 deduction.
        Sql("delete from payments where id='T17SUP'")
        Dim f = Opened()
        ' Button6 opens the entry panel. Choosing the party fills the Dr/Cr label and the balance
        ' amount.
        Fire(f.Button6, "Click")
        f.cmbnam.SelectedItem = "T17SUP"
        Assert.Equal("Cr|480.00", f.lbldr_cr.Text & "|" & f.lblamt.Text)
        f.cmbbilno.Text = "171" : f.txtAmt.Text = "150" : f.txtDdno.Text = "T17-2" : f.txtRemarks.Text = "adv"
        f.DateTimePicker2.Value = New Date(2026, 8, 2)
        ' Button7 queues the 150 without saving it. With CheckBox3 ticked, the next amount of 30
        ' is queued as a credit and is saved as −30.
        Fire(f.Button7, "Click")
        f.CheckBox3.Checked = True
        f.txtAmt.Text = "30"
        Fire(f.Button7, "Click")
        ' Both queued entries are saved together. The balance becomes 480 − 150 + 30 = 360.
        Run(Sub() Fire(f.btnSave, "Click"))
        Assert.Equal({"02/08/2026|T17-2|By Cash|150|T17SUP|171|adv|Purchase Carpet|02/08/2026", "02/08/2026|T17-2|By Cash|-30|T17SUP|171|adv|Purchase Carpet|02/08/2026"},
                     Sql("select * from payments where id='T17SUP' order by amount desc").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Assert.Equal("Cr|360.00", f.lbldr_cr.Text & "|" & f.lblamt.Text)
        ' With RadioButton6 chosen, the 75 is written to netbal as a negative opening-balance row
        ' rather than to payments. It carries the 02/08/2026 still held by DateTimePicker2.
        f.RadioButton6.Checked = True
        f.txtAmt.Text = "75"
        Fire(f.Button7, "Click")
        Run(Sub() Fire(f.btnSave, "Click"))
        Assert.Equal("T17SUP|02/08/2026|-75|Opn.Balance|Purchase Carpet", String.Join("|", Sql("select * from netbal where id='T17SUP' and amount < 0").Rows(0).ItemArray))
        f.Close()
    End Sub

    <Fact>
    Public Sub VoucherIsFoundUpdatedAndDeleted()
        Carpets()
        Dim f = Opened()
        f.CheckBox4.Checked = False
        f.cmbnam.Text = "T17SUP"
        ' With a party named and CheckBox4 unticked, Button2 lists that party's ledger directly.
        ' Row 2 is the T17-1 payment, after the opening row and the bill row.
        Fire(f.Button2, "Click")
        f.ListView1.Items(2).Selected = True
        Fire(f.ListView1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal("T17-1|03/08/2026|150|adv|171", String.Join("|", f.txtmemono.Text, f.txtdat.Text, f.txtamount.Text, f.txtremrk.Text, f.txtbilno.Text))
        f.txtamount.Text = "120" : f.txtnewdat.Text = "04/08/2026"
        ' The update stores both the new amount from txtamount and the new date from txtnewdat.
        Run(Sub() Fire(f.btnUpdate, "Click"))
        Assert.Equal("04/08/2026|120", String.Join("|", Sql("select dat, amount from payments where id='T17SUP'").Rows(0).ItemArray))
        ' txtdat is moved to the date the update stored, and Button12 then deletes the voucher.
        ' The last running balance returns to 480, the figure with no payment at all.
        f.txtdat.Text = "04/08/2026"
        Run(Sub() Fire(f.Button12, "Click"))
        Assert.Equal(0, Sql("select * from payments where id='T17SUP'").Rows.Count)
        Assert.Equal("480", f.ListView1.Items(f.ListView1.Items.Count - 1).SubItems(7).Text)
        f.Close()
    End Sub

    ' Weaver T17W (Job Worker, Loom Lane), slip T17S: two 5x8 feet carpets at 10 a unit received on 05/08/2026 with
    ' penalties 20 and 10, and 100 paid that day.
    Private Sub Weaving()
        ' Every table the weaving fixture writes is cleared by the weaver's id. The contractor
        ' table keys on cid and is cleared separately.
        For Each t In {"recieved", "isudetails", "isumasterrate", "payments", "netbal"}
            Sql("delete from " & t & " where id='T17W'")
        Next
        Sql("delete from contractor where cid='T17W'")
        Sql("insert into contractor (cid, nam, street, type) values ('T17W','Weaver','Loom Lane','Job Worker')")
        Sql("insert into isudetails values ('T17W','T17OS','T17S','Q17','D17','RED','1','10','0')")
        Sql("insert into isumasterrate values ('T17W','T17OS','T17S','10','0','0','Q17','D17','5x8')")
        ' These are two receipts on lot 1, one piece each, with penalties 20 and 10. At rate 10,
        ' each 40 sq ft piece is worth 400, so the two together come to 800. The 100 payment is
        ' dated the same day as the receipts.
        For Each r In {"'T17R1','1','30/08/2026','T17C',1,20", "'T17R2','1','30/08/2026','T17C',1,10"}
            Sql("insert into recieved values ('T17W','T17OS','T17S'," & r & ",'',0,'5x8','05/08/2026','F',0,0)")
        Next
        Sql("insert into payments values ('05/08/2026','T17-3','By Cash',100,'T17W','T17S','adv','Weaving','05/08/2026')")
    End Sub

    <Fact>
    Public Sub WeaverLedgerAndSummaryTakePaymentsAndPenaltiesOnce()
        Weaving()
        Dim f = Opened()
        f.rdoweavr.Checked = True
        f.cmbnam.Text = "T17W"
        ' The day's payment must land once, on the first receipt row: 100 + its 20 penalty = 120
        ' paid, and 400 − 120 = 280. The second row takes only its own 10 penalty, giving 390 and
        ' a running total of 670.
        Fire(f.Button2, "Click")
        Assert.Equal({"01/08/2026|Opening Balance |Opn.Bal.|0|0.00|0.00|0|0",
                      "05/08/2026|5x8/D17/Q17/1 Pcs|T17S|400.00|120|0.00|280.00|280.00",
                      "05/08/2026|5x8/D17/Q17/1 Pcs|T17S|400.00|10|0.00|390.00|670.00"}, Rows(f.ListView1))
        f.cmbnam.Text = ""
        ' A blank name gives the weaver summary with the security box at 10. The total is 800,
        ' penalty 30, paid 100 and security 85, so the balance is 800 − 30 − 100 − 85 = 585.
        f.txtsec.Text = "10"
        f.ChkalMtr.Checked = False
        Fire(f.Button2, "Click")
        Assert.Equal("T17W|800.00|30|0|100|85|585.00", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17W|")).Split("|"c).Skip(1)))
        f.Close()
    End Sub

    <Fact>
    Public Sub WeaverLedgerTakesTheDaysPaymentsOnceWhenItsLastLotHasNoIssueLine()
        For Each t In {"recieved", "isudetails", "isumasterrate", "payments", "netbal"}
            Sql("delete from " & t & " where id='T49W'")
        Next
        ' Lot 2 of the slip was received, then its issue line was moved to another weaver, so it
        ' has no isudetails row under T49W any more.
        Sql("insert into isudetails values ('T49W','T49OS','T49S','Q49','D49','RED','1','10','0')")
        ' The receipt of lot 2 below stays on T49W's slip even though only lot 1 has an issue
        ' line.
        Sql("insert into isumasterrate values ('T49W','T49OS','T49S','10','0','0','Q49','D49','5x8')")
        For Each r In {"'T49R1','1','30/08/2026','T49C',1,20", "'T49R2','2','30/08/2026','T49C',1,10"}
            Sql("insert into recieved values ('T49W','T49OS','T49S'," & r & ",'',0,'5x8','05/08/2026','F',0,0)")
        Next
        Sql("insert into payments values ('05/08/2026','T49-1','By Cash',100,'T49W','T49S','adv','Weaving','05/08/2026')")
        Dim f = Opened()
        f.rdoweavr.Checked = True
        f.cmbnam.Text = "T49W"
        ' Only lot 1 is expected in the ledger. The day's 100 payment still appears there once, as
        ' 120 together with its 20 penalty.
        Fire(f.Button2, "Click")
        Assert.Equal({"01/08/2026|Opening Balance |Opn.Bal.|0|0.00|0.00|0|0",
                      "05/08/2026|5x8/D49/Q49/1 Pcs|T49S|400.00|120|0.00|280.00|280.00"}, Rows(f.ListView1))
        f.Close()
    End Sub

    <Fact>
    Public Sub MaterialLedgerAndSummariesShowBillsWithGstLessPayments()
        Sql("delete from purchasematerial where name='T17MAT'")
        Sql("delete from payments where id='T17MAT'")
        Sql("delete from netbal where id='T17MAT'")
        ' A quantity of 10 at rate 6 is 60, and vat 5 percent adds 3, which matches the stored
        ' total of 63.
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,total,chno,vat) values ('14/08/2026','T17MAT','WOOL','W17',10,6,63,'T17-M1',5)")
        Sql("insert into netbal values ('T17MAT','13/08/2026',100,'Opn.Balance','Purchase Material')")
        Sql("insert into payments values ('15/08/2026','T17-4','By Bank',20,'T17MAT','T17-M1','','Purchase Material','15/08/2026')")
        Dim f = Opened()
        f.RadioButton2.Checked = True
        f.CheckBox4.Checked = False
        f.cmbnam.Text = "T17MAT"
        ' The ledger shows the opening 100, then the bill at 60 + 3 tax = 63 for a running 163,
        ' then the 20 payment for 143.
        Fire(f.Button2, "Click")
        Assert.Equal({"13/08/2026|Opening Balance|Opn Bal.|100|0.00|0.00|100|100",
                      "14/08/2026|WOOL / W17|T17-M1|60|0|3|63|163",
                      "15/08/2026|Pay Aganst  Purchase Material|T17-4|0|20|0|0|143"}, Rows(f.ListView1))
        ' Ticked, the payment is set against its bill: paid 20, balance 63 − 20 = 43, with the
        ' running total still 143 including the opening.
        f.CheckBox4.Checked = True
        Fire(f.Button2, "Click")
        Assert.Equal("14/08/2026|T17MAT|T17-M1|60|20|3|43|143", Rows(f.ListView1)(1))
        f.cmbnam.Text = ""
        Fire(f.Button2, "Click")
        Assert.Equal("14/08/2026|T17MAT|T17-M1|60|20|3|43", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17MAT|")).Split("|"c).Take(7)))
        f.CheckBox4.Checked = False
        Fire(f.Button2, "Click")
        ' The party-wise summary shows challan column 0, bills 63, paid 20, opening 100 and
        ' balance 143.
        Assert.Equal("T17MAT|0|63|20|100|143", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17MAT|")).Split("|"c).Skip(1).Take(6)))
        f.Close()
    End Sub

    <Fact>
    Public Sub PaymentListShowsWeavingAndPurchaseDuesAndPrints()
        Weaving()
        Carpets()
        Dim f = Opened()
        Dim shown As String = ""
        ' Button4 opens Payment_Report as a dialog. The handler records its type and closes it.
        Run(Sub() Fire(f.Button4, "Click"), onDialog:=Sub(d)
                                                          shown = d.GetType().Name
                                                          d.Close()
                                                      End Sub)
        Assert.Equal("Payment_Report", shown)
        f.Close()
        Dim r = Report(New Date(2026, 8, 1), New Date(2026, 8, 31))
        r.cmbnam.Text = "T17W"
        ' Button3 lists T17W's dues: 2 pieces, 80 sq ft, rate 10, amount 800, less the 30 penalty
        ' giving 770. Row 3 is the weaver's total line.
        Fire(r.Button3, "Click")
        Assert.Equal("05/08/2026|T17W|Loom Lane|T17S|5x8  D17|2|80|10|800.00|0.00|770.00|8.00", Rows(r.listDue)(0))
        Assert.Equal("Total.|T17W|Loom Lane|1  Items|-|2|80|-|800|0|770|8", Rows(r.listDue)(3))
        r.RadioButton3.Checked = True
        r.cmbnam.Text = "T17SUP"
        Fire(r.Button3, "Click")
        Fire(r.Button2, "Click")
        Assert.Equal("02/08/2026|T17SUP|-|171|5x8  D17|1|40|10|400.00|0|380.00|3.80", Newest("Payment_report_")(8))
        r.Close()
    End Sub

    <Fact>
    Public Sub PaymentListPricesEachLineOfASlipAtItsOwnDesignsRate()
        For Each t In {"recieved", "isudetails", "isumasterrate"}
            Sql("delete from " & t & " where id='T75W'")
        Next
        Sql("delete from contractor where cid='T75W'")
        Sql("insert into contractor (cid, nam, street, type) values ('T75W','Weaver','Loom Lane','Job Worker')")
        ' Slip T75S has two 5x8 lines, design D75A at 10 and D75B at 20; one carpet of each came in on 05/08/2026.
        For Each l In {({"1", "D75A", "10"}), ({"2", "D75B", "20"})}
            ' The arguments after the SQL text are given for @p0, @p1 and @p2 in order: here the
            ' lot number, the design and the rate.
            Sql("insert into isudetails values ('T75W','T75OS','T75S','Q75',@p1,'RED',@p0,@p2,'0')", l(0), l(1), l(2))
            Sql("insert into isumasterrate values ('T75W','T75OS','T75S',@p2,'0','0','Q75',@p1,'5x8')", l(0), l(1), l(2))
            Sql("insert into recieved values ('T75W','T75OS','T75S','T75R',@p0,'30/08/2026','T75C',1,0,'',0,'5x8','05/08/2026','F',0,0)", l(0))
        Next
        Dim r = Report(New Date(2026, 8, 1), New Date(2026, 8, 31))
        r.cmbnam.Text = "T75W"
        Fire(r.Button3, "Click")
        ' Sorting is needed because the test does not fix the order in which the two rows are
        ' listed.
        Assert.Equal({"05/08/2026|T75W|Loom Lane|T75S|5x8  D75A|1|40|10|400.00|0.00|400.00|4.00",
                      "05/08/2026|T75W|Loom Lane|T75S|5x8  D75B|1|40|20|800.00|0.00|800.00|8.00"}, Rows(r.listDue).Take(2).OrderBy(Function(x) x))
        r.Close()
    End Sub

    <Fact>
    Public Sub FinishingWorkListsAmountsLessPenaltyPerFinisher()
        Sql("delete from finishingtype where finishingname='T17WASH'")
        Sql("delete from finishing10 where id='T17F'")
        Sql("delete from finisher where fid='T17F'")
        Sql("insert into finishingtype values ('T17WASH','10')")
        Sql("insert into finisher (fid, street) values ('T17F','Wash Lane')")
        ' Two bales of one 5x8 piece each share challan 1717. They are expected as a single line
        ' of 2 pieces and 80 sq ft, with the list's rate column showing 2, so the amount is 80 × 2
        ' = 160.
        For Each b In {"T17B1", "T17B2"}
            Sql("insert into finishing10 values ('T17OS','T17F',@p0,1,'F','','05/08/2026',1717,'','','5x8','','2','','06/08/2026','0','')", b)
        Next
        Dim f = Opened()
        f.rdofinishing.Checked = True
        f.ChkalMtr.Checked = False
        f.cmbIfintyp.SelectedItem = "T17WASH"
        f.cmbnam.Text = "T17F"
        Fire(f.Button2, "Click")
        ' Row 0 is the challan line and row 1 its total. With no penalty, the balance equals the
        ' 160 amount.
        Assert.Equal({"06/08/2026|T17F 5x8 2 Pcs|1717|160|0|0|160", "Total.|1  Items|80|-|-|0|160"}, Rows(f.ListView1).Take(2).ToArray())
        f.Close()
        Dim r = Report(New Date(2026, 8, 1), New Date(2026, 8, 31))
        r.RadioButton2.Checked = True
        r.cmbId.Text = "T17WASH"
        ' With chksumry ticked, the payment list gives one row per finisher, with the address
        ' taken from the finisher table.
        r.chksumry.Checked = True
        Fire(r.Button3, "Click")
        Assert.Equal("T17F|Wash Lane|-|-|2|80|-|160|0|160|1.6", String.Join("|", Rows(r.listDue).Single(Function(x) x.Contains("|T17F|")).Split("|"c).Skip(1)))
        r.Close()
        Sql("delete from finishingtype where finishingname='T17WASH'")
    End Sub
    <Fact>
    Public Sub FinishingLineTakesThePenaltyOfEveryPiece()
        Sql("delete from finishingtype where finishingname='T41WASH'")
        Sql("delete from finishing10 where id='T41F'")
        Sql("insert into finishingtype values ('T41WASH','10')")
        For Each b In {"'T41B1','20'", "'T41B2','10'"}
            ' Each values string is split at its comma into the bale and the penalty, so the two
            ' bales carry penalties of 20 and 10.
            Sql("insert into finishing10 values ('T41OS','T41F'," & b.Split(","c)(0) & ",1,'F','','05/08/2026',4141,'','','5x8','','2','','06/08/2026'," & b.Split(","c)(1) & ",'')")
        Next
        Dim f = Opened()
        f.rdofinishing.Checked = True
        f.ChkalMtr.Checked = False
        f.cmbIfintyp.SelectedItem = "T41WASH"
        f.cmbnam.Text = "T41F"
        Fire(f.Button2, "Click")
        ' Both pieces' penalties must be taken from the line: 160 − (20 + 10) = 130.
        Assert.Equal("06/08/2026|T41F 5x8 2 Pcs|4141|160|0|0|130", Rows(f.ListView1)(0))
        f.Close()
        Sql("delete from finishingtype where finishingname='T41WASH'")
    End Sub

    <Fact>
    Public Sub FinishingTotalsTakeTheAmountsLessPenalty()
        Sql("delete from finishingtype where finishingname='T48WASH'")
        Sql("delete from finishing10 where id='T48F'")
        Sql("insert into finishingtype values ('T48WASH','10')")
        For Each b In {"'T48B1','20'", "'T48B2','10'"}
            Sql("insert into finishing10 values ('T48OS','T48F'," & b.Split(","c)(0) & ",1,'F','','05/08/2026',4848,'','','5x8','','2','','06/08/2026'," & b.Split(","c)(1) & ",'')")
        Next
        Dim f = Opened()
        f.rdofinishing.Checked = True
        f.ChkalMtr.Checked = False
        f.cmbIfintyp.SelectedItem = "T48WASH"
        f.cmbnam.Text = "T48F"
        Fire(f.Button2, "Click")
        ' The expected rows are the line, its total, the "Summery" separator, the finisher total
        ' and the grand total. Every one of them carries the 130 left after penalties.
        Assert.Equal({"06/08/2026|T48F 5x8 2 Pcs|4848|160|0|0|130", "Total.|1  Items|80|-|-|0|130", "Summery||||||",
                      "Total.|T48F|1  Items|80|-|-|130", "Grand Total|1  Items|-|80|-|-|130"}, Rows(f.ListView1))
        f.Close()
        Sql("delete from finishingtype where finishingname='T48WASH'")
    End Sub

    <Fact>
    Public Sub PaymentListTakesThePenaltyOfEveryPieceOfAFinishingLine()
        Sql("delete from finishingtype where finishingname='T43WASH'")
        Sql("delete from finishing10 where id='T43F'")
        Sql("insert into finishingtype values ('T43WASH','10')")
        For Each b In {"'T43B1','20'", "'T43B2','10'"}
            ' Dates in October 2031 keep these rows outside the August 2026 range used by the
            ' other fixtures.
            Sql("insert into finishing10 values ('T43OS','T43F'," & b.Split(","c)(0) & ",1,'F','','05/10/2031',4343,'','','5x8','','2','','06/10/2031'," & b.Split(","c)(1) & ",'')")
        Next
        Dim r = Report(New Date(2031, 10, 1), New Date(2031, 10, 31))
        r.RadioButton2.Checked = True
        r.cmbId.Text = "T43WASH"
        r.cmbnam.Text = "T43F"
        Fire(r.Button3, "Click")
        ' The detail row shows 2 pieces, 80 sq ft, rate 2, amount 160, penalty 0 and 130 after
        ' both penalties. The finisher has no address row, so its address reads "--".
        Assert.Equal("06/10/2031|T43F|--|4343|5x8|2|80.00  Sq.Ft|2|160|0|130|1.60", Rows(r.listDue)(0))
        r.chksumry.Checked = True
        Fire(r.Button3, "Click")
        Assert.Equal("T43F|--|-|-|2|80|-|160|0|130|1.6", String.Join("|", Rows(r.listDue)(0).Split("|"c).Skip(1)))
        r.Close()
        Sql("delete from finishingtype where finishingname='T43WASH'")
    End Sub

    <Fact>
    Public Sub BillWithRowsOnTwoDatesIsListedOnceInTheSummaries()
        Carpets()
        ' This second row of challan 171, dated 04/08 with no deduction, raises the bill to 800.
        ' Paid is 170 and the balance is 630, and the bill must appear as one row, not one per
        ' date.
        Sql("insert into purchase values ('OS17','04/08/2026','171','T17B','T17SUP','Q17','D17','5x8','RED',10,'F',0,'RECT','','0','26','1')")
        Sql("delete from purchasematerial where name='T17MAT'")
        Sql("delete from netbal where id='T17MAT'")
        For Each d In {"14/08/2026", "16/08/2026"}
            ' The same material bill on two dates gives 2 × 60 = 120 with tax 6, for 126. The
            ' assertions below require it to be listed once.
            Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,total,chno,vat) values (@p0,'T17MAT','WOOL','W17',10,6,63,'T17-M1',5)", d)
        Next
        Dim f = Opened()
        Fire(f.Button2, "Click")
        Assert.Equal("T17SUP|171|800|170|0|630", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17SUP|")).Split("|"c).Skip(1).Take(6)))
        f.cmbnam.Text = "T17SUP"
        Fire(f.Button2, "Click")
        Assert.Equal("171|800|170|0|630", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Split("|"c)(2) = "171").Split("|"c).Skip(2).Take(5)))
        f.RadioButton2.Checked = True
        f.cmbnam.Text = ""
        Fire(f.Button2, "Click")
        Assert.Equal("T17MAT|T17-M1|120|0|6|126", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17MAT|")).Split("|"c).Skip(1).Take(6)))
        f.cmbnam.Text = "T17MAT"
        Fire(f.Button2, "Click")
        Assert.Equal("T17-M1|120|0|6|126", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Split("|"c)(2) = "T17-M1").Split("|"c).Skip(2).Take(5)))
        f.Close()
    End Sub

    <Fact>
    Public Sub FinisherVoucherIsFoundAndUpdatedAsAFinishingPayment()
        Sql("delete from payments where id='T17F'")
        ' This is a payment of 50 to finisher T17F against bill 1717, with process Finishing.
        Sql("insert into payments values ('05/08/2026','T17-6','By Cash',50,'T17F','1717','fin','Finishing','05/08/2026')")
        Dim f = Opened()
        f.rdofinishing.Checked = True
        f.cmbnam.Text = "T17F" : f.txtmemono.Text = "T17-6" : f.txtdat.Text = "05/08/2026"
        ' Button11 looks up the voucher from the party, memo and date typed into the boxes, and
        ' fills in the amount, remarks and bill.
        Fire(f.Button11, "Click")
        Assert.Equal("50|fin|1717", String.Join("|", f.txtamount.Text, f.txtremrk.Text, f.txtbilno.Text))
        f.txtamount.Text = "40"
        Run(Sub() Fire(f.btnUpdate, "Click"))
        ' The update must keep the payment's process as Finishing while changing its amount.
        Assert.Equal("40|Finishing", String.Join("|", Sql("select amount, processof from payments where id='T17F'").Rows(0).ItemArray))
        f.Close()
    End Sub

    ' Add To List for T17SUP's bill 171 with the amount and memo given.
    Private Sub Queue(f As Payment_summery, amount As String, memo As String)
        ' The bill is always 171; only the amount and the memo vary, and the memo becomes subitem
        ' 3 of the queued row.
        f.cmbbilno.Text = "171" : f.txtAmt.Text = amount : f.txtDdno.Text = memo
        Run(Sub() Fire(f.Button7, "Click"))
    End Sub

    <Fact>
    Public Sub RemoveTakesTheSelectedQueuedPaymentAfterALedgerClick()
        Carpets()
        Dim f = Opened()
        f.cmbnam.Text = "T17SUP"
        Fire(f.Button2, "Click")
        Fire(f.Button6, "Click")
        Queue(f, "10", "T17-7")
        Queue(f, "20", "T17-8")
        ' A queued entry and a ledger row are both selected. Remove must act on the queued list,
        ' dropping T17-8 and keeping T17-7.
        f.listPayEntry.Items(1).Selected = True
        f.ListView1.Items(0).Selected = True
        Fire(f.btnremove, "Click")
        Assert.Equal({"T17-7"}, f.listPayEntry.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(3).Text).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub CreditWithAMistypedAmountIsRefusedAndLaterEntriesStayWhole()
        Carpets()
        Dim f = Opened()
        Fire(f.Button6, "Click")
        f.cmbnam.Text = "T17SUP"
        f.CheckBox3.Checked = True
        ' Said is cleared so that the assertion sees only the messages raised by this entry.
        Said.Clear()
        ' "1.2.3" does not parse as a number, so the entry must be refused with the amount message
        ' and nothing queued.
        Queue(f, "1.2.3", "T17-9")
        Assert.Contains("Please Fill the Value in Amount Field", String.Join(" ", Said))
        Assert.Equal(0, f.listPayEntry.Items.Count)
        Queue(f, "30", "T17-9")
        ' Subitems 1 to 4 are the bill, party, memo and amount. The credit is queued as −30.
        Assert.Equal("171|T17SUP|T17-9|-30", String.Join("|", f.listPayEntry.Items.Cast(Of ListViewItem).Single().SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(4).Select(Function(x) x.Text)))
        f.Close()
    End Sub

    <Fact>
    Public Sub PurchaseListShowsAChallanSharedByTwoSuppliersOncePerSupplier()
        Sql("delete from purchase where sid in ('T35SA','T35SB')")
        For Each s In {"T35SA", "T35SB"}
            ' The per-row value @p0 is the supplier id plus "1", and @p1 is the supplier. Both
            ' rows share challan 351 and date 12/03/2031.
            Sql("insert into purchase values ('OS35','12/03/2031','351',@p0,@p1,'Q35','D35','5x8','RED',10,'F',0,'RECT','','0','31','1')", s & "1", s)
        Next
        Dim r = Report(New Date(2031, 3, 1), New Date(2031, 3, 31))
        r.RadioButton3.Checked = True
        r.cmbnam.Text = ""
        Fire(r.Button3, "Click")
        ' Each supplier gets exactly one row for the shared challan, at 400 with no deduction.
        Assert.Equal({"12/03/2031|T35SA|-|351|5x8  D35|1|40|10|400.00|0|400.00|4.00", "12/03/2031|T35SB|-|351|5x8  D35|1|40|10|400.00|0|400.00|4.00"},
                     Rows(r.listDue).Where(Function(x) x.StartsWith("12/03/2031|T35S")).ToArray())
        r.Close()
    End Sub

    <Fact>
    Public Sub WeaverSummaryCountsReceiptsWithTheSecurityBoxLeftBlank()
        Weaving()
        Dim f = Opened()
        f.rdoweavr.Checked = True
        f.cmbnam.Text = ""
        ' With the security box blank, the security column is 8, so the balance is 800 − 30 − 100
        ' − 8 = 662.
        f.txtsec.Text = ""
        f.ChkalMtr.Checked = False
        Fire(f.Button2, "Click")
        Assert.Equal("T17W|800.00|30|0|100|8|662.00", String.Join("|", Rows(f.ListView1).Single(Function(r) r.Contains("|T17W|")).Split("|"c).Skip(1)))
        f.Close()
    End Sub

    <Fact>
    Public Sub FinishingListsKeepTheirColumnsForAFinisherWithoutAddress()
        Sql("delete from finishingtype where finishingname='T35WASH'")
        Sql("delete from finishing10 where id='T35F'")
        ' No finisher row exists for T35F, so the address column must read "--" without the
        ' columns shifting.
        Sql("delete from finisher where fid='T35F'")
        Sql("insert into finishingtype values ('T35WASH','10')")
        For Each b In {"T35B1", "T35B2"}
            Sql("insert into finishing10 values ('T35OS','T35F',@p0,1,'F','','05/09/2031',3535,'','','5x8','','2','','06/09/2031','0','')", b)
        Next
        Dim r = Report(New Date(2031, 9, 1), New Date(2031, 9, 30))
        r.RadioButton2.Checked = True
        r.cmbId.Text = "T35WASH"
        Fire(r.Button3, "Click")
        Dim mine = Rows(r.listDue).Where(Function(x) x.Contains("|T35F|")).ToArray()
        Assert.Equal({"06/09/2031|T35F|--|3535|5x8|2|80.00  Sq.Ft|2|160|0|160|1.60", "Total.|T35F|--|-|-|2|80|-|160|0|160|1.6"}, mine)
        r.chksumry.Checked = True
        Fire(r.Button3, "Click")
        Assert.Equal("T35F|--|-|-|2|80|-|160|0|160|1.6", String.Join("|", Rows(r.listDue).Single(Function(x) x.Contains("|T35F|")).Split("|"c).Skip(1)))
        r.Close()
        Sql("delete from finishingtype where finishingname='T35WASH'")
    End Sub
End Class
