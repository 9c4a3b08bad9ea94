Imports System.IO

''' <summary>Finishing orders (frmFinishingOrder), barcode labels (BarcodePrinter), misc payments (MiscPayments). Keys start with T13 / 913.</summary>
Public Class FinishingOrderTests
    ''' <summary>Process T13 WASH (finishi7 / frecieve7); order T13-OS line 1: Q13 D13 RED 5x8, 10 ordered; finisher T13F.</summary>
    Private Sub Order()
        Start()
        ' Deleting by both name and table number clears an old T13 WASH row and any other process
        ' already mapped to table 7, so the insert below leaves exactly one process on that table.
        Sql("delete from finishingtype2 where finishingname='T13 WASH' or tablename='7'")
        Sql("insert into finishingtype2 values('T13 WASH','7')")
        ' Clears every table keyed by osno for T13-OS, so each run starts from the same rows
        ' whatever an earlier run left behind.
        For Each t In {"finishi7", "frecieve7", "finishedstock", "ordersheet", "sheetdetails", "issueorder"}
            Sql("delete from " & t & " where osno='T13-OS'")
        Next
        Sql("insert into ordersheet (osno) values('T13-OS')")
        ' The line orders 10 carpets, and the form's balance is this 10 minus what is issued, so
        ' 10 becomes 6 once 4 are issued.
        Sql("insert into sheetdetails (osno,tno,quality,design,color,siz,quantity) values('T13-OS',1,'Q13','D13','RED','5x8',10)")
        ' issueorder stores tno as the text '1' while sheetdetails stores the number 1; the
        ' ordered quantity of 10 is repeated here.
        Sql("insert into issueorder (osno,tno,quantity) values('T13-OS','1',10)")
        Sql("delete from finisher where fid='T13F'")
        Sql("insert into finisher (fid,nam) values('T13F','Finisher Thirteen')")
    End Sub

    ''' <summary>
    ''' Joins the texts of the first n sub-items of row i with "|". For example, n = 5 on the order
    ''' list gives "Q13|D13|RED|5x8|10". The call throws if row i does not exist.
    ''' </summary>
    Private Function Row(lv As ListView, i As Integer, n As Integer) As String
        Return String.Join("|", lv.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(n).Select(Function(s) s.Text))
    End Function

    ''' <summary>The rows the challan print shows in the viewer.</summary>
    Private Function Printed(button As Button) As String()
        ' Stays Nothing unless the click opens a dialog; the Select below then throws rather than
        ' returning an empty array.
        Dim rows As List(Of repOutwardChallan) = Nothing
        Run(Sub() Fire(button, "Click"), onDialog:=Sub(d)
                                                       ' Reads the first control of the dialog as the
                                                       ' report viewer and its first data source as the
                                                       ' challan rows, then closes the dialog so Run can
                                                       ' return.
                                                       rows = CType(d.Controls(0), Microsoft.Reporting.WinForms.ReportViewer).LocalReport.DataSources(0).Value
                                                       d.Close()
                                                   End Sub)
        ' Joins ten fields per row in this fixed order; the expected strings in both print tests
        ' follow it.
        Return rows.Select(Function(r) String.Join("|", r.OutwardChallanNo, r.DispatchTo, r.IpoJobOrderNo, r.ItemNo, r.Color, r.Size, r.DispatchQty, r.OrderQty, r.BalanceQty, r.Area)).ToArray()
    End Function

    ''' <summary>Text of the newest report in XL_report whose name starts with prefix, written since t.</summary>
    Private Function Report(prefix As String, t As DateTime) As String
        ' Lists the files in XL_report whose names start with prefix, keeps those written no
        ' earlier than one second before t, and returns the newest. The second of slack still
        ' counts a file whose timestamp lands just before t.
        Dim f = New DirectoryInfo(Path.Combine(Application.StartupPath, "Common Files", "XL_report")).GetFiles(prefix & "*") _
                .Where(Function(x) x.LastWriteTime >= t.AddSeconds(-1)).OrderBy(Function(x) x.LastWriteTime).LastOrDefault()
        ' Fails the test when the action wrote no matching report after t.
        Assert.NotNull(f)
        Return File.ReadAllText(f.FullName)
    End Function

    <Fact>
    Public Sub IssuesOrderLinesOnTheNextChallanAndPrintsIt()
        Order()
        Sql("insert into finishi7 (challan,osno,tno,isuqnty) values('41','T13-OS','9',1)")
        Dim f As New frmFinishingOrder
        f.Show()
        Try
            f.lbFinishingProcess.SelectedItem = "T13 WASH"
            Assert.Equal("42", f.txtChallanNo.Text)
            f.cmbOrderSheet.SelectedItem = "T13-OS"
            Assert.Equal("Q13|D13|RED|5x8|10", Row(f.lvOrderSheet, 0, 5))
            f.lvOrderSheet.Items(0).Selected = True
            ' 11 is more than the 10 still open on the line, so the add is refused and exactly one
            ' message containing "valid quantity" is shown.
            f.txtQuantity.Text = "11"
            ' Cleared so Said.Single() sees only the refusal message.
            Said.Clear()
            Run(Sub() Fire(f.btnAdd, "Click"))
            Assert.Contains("valid quantity", Said.Single())
            f.txtQuantity.Text = "4"
            ' The unit chosen here is saved in finishi7.unit, which is checked below as Feet.
            f.cmbratein.Text = "Feet"
            Fire(f.btnAdd, "Click")
            f.cmbFinId.SelectedItem = "T13F"
            Run(Sub() Fire(f.btnIssue, "Click"), DialogResult.Yes)
            Assert.Equal("42|1|T13F|Feet|5x8|4", String.Join("|", Sql("select challan,tno,id,unit,size,isuqnty from finishi7 where osno='T13-OS' and challan='42'").Rows(0).ItemArray))
            ' Clearing and picking the order sheet again reloads the list from the tables, which
            ' now shows 10 − 4 = 6 open.
            f.cmbOrderSheet.SelectedIndex = -1
            f.cmbOrderSheet.SelectedItem = "T13-OS"
            Assert.Equal("Q13|D13|RED|5x8|6", Row(f.lvOrderSheet, 0, 5))
            f.txtChallanNo.Text = "42"
            ' The printed row reads dispatch 4, ordered 10, balance 6. The area is 5 × 8 = 40
            ' square feet per carpet, times 4 = 160.00.
            Assert.Equal("42|T13F Finisher Thirteen|T13-OS|Q13 D13|RED|5x8|4|10|6|160.00", Printed(f.Button3).Single())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivesAgainstTheChallanIntoFinishedStockAndPrintsTheSlip()
        Order()
        Sql("insert into finishi7 (challan,osno,tno,id,unit,size,isuqnty) values('43','T13-OS','1','T13F','Feet','5x8',4)")
        Sql("insert into frecieve7 (slipno,challanno,osno,tno,qunatity) values('70','43','T13-OS','1',1)")
        Dim f As New frmFinishingOrder
        f.Show()
        Try
            f.RadioButton2.Checked = True
            f.lbRFinishingProcess.SelectedItem = "T13 WASH"
            ' The next slip number is the highest existing slip, 70, plus one.
            Assert.Equal("71", f.txtSlipNo.Text)
            f.cmbRPerson.SelectedItem = "T13F"
            f.cmbChallan.SelectedItem = "43"
            Assert.Equal("Q13|D13|RED|5x8|3", Row(f.lvOrderSheet, 0, 5))
            f.lvOrderSheet.Items(0).Selected = True
            f.txtQuantity.Text = "2"
            ' The penalty of 5 is expected in frecieve7.penalty for the new slip.
            f.txtPenalty.Text = "5"
            Fire(f.btnAdd, "Click")
            f.CheckBox1.Checked = True
            Run(Sub() Fire(f.Button1, "Click"), DialogResult.Yes)
            Assert.Equal("71|43|1|2|T13F|5", String.Join("|", Sql("select slipno,challanno,tno,qunatity,id,penalty from frecieve7 where osno='T13-OS' and slipno='71'").Rows(0).ItemArray))
            ' finishedstock for the line now holds the 2 carpets received on this slip.
            Assert.Equal(2, Sql("select instock from finishedstock where osno='T13-OS' and tno='1'").Rows(0)(0))
            f.cmbratein.Text = "Feet"
            f.txtSlipNo.Text = "71"
            ' The slip row shows 2 received, 10 ordered and balance 7 (10 − 1 on slip 70 − 2 now).
            ' The area is 40 × 2 = 80.00.
            Assert.Equal("71|T13F Finisher Thirteen|T13-OS|Q13 D13|RED|5x8|2|10|7|80.00", Printed(f.Button2).Single())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RemovingIssueLinesGivesTheirQuantityBack()
        Order()
        ' Challan 44 already issued 4 of the 10, so the form starts with 6 open on the line.
        Sql("insert into finishi7 (challan,osno,tno,isuqnty) values('44','T13-OS','1',4)")
        Dim f As New frmFinishingOrder
        f.Show()
        Try
            f.lbFinishingProcess.SelectedItem = "T13 WASH"
            f.cmbOrderSheet.SelectedItem = "T13-OS"
            f.cmbratein.Text = "Feet"
            f.lvOrderSheet.Items(0).Selected = True
            f.txtQuantity.Text = "2"
            Fire(f.btnAdd, "Click")
            ' Selecting the row again refills the quantity with what is still open after the first
            ' add of 2, that is 6 − 2 = 4.
            f.lvOrderSheet.Items(0).Selected = False
            f.lvOrderSheet.Items(0).Selected = True
            Assert.Equal("4", f.txtQuantity.Text)
            ' Adding the remaining 4 uses up the line, so it drops out of the order list.
            Fire(f.btnAdd, "Click")
            Assert.Equal(0, f.lvOrderSheet.Items.Count)
            ' The second issue line holds the 4. Removing it brings the row back with 4 open,
            ' because the first line's 2 are still taken.
            f.lvIssue.Items(1).Selected = True
            Run(Sub() Fire(f.btnRemove, "Click"), DialogResult.Yes)
            Assert.Equal("Q13|D13|RED|5x8|4", Row(f.lvOrderSheet, 0, 5))
            f.lvIssue.Items(0).Selected = True
            ' Removing the first issue line as well returns its 2, giving back the full 6.
            Run(Sub() Fire(f.btnRemove, "Click"), DialogResult.Yes)
            Assert.Equal("Q13|D13|RED|5x8|6", Row(f.lvOrderSheet, 0, 5))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CreateProcessAddsAFinishingOrderProcess()
        Order()
        ' Removes any leftover T13 DRY or table-8 process so the save in the dialog starts from a
        ' clean state.
        Sql("delete from finishingtype2 where finishingname='T13 DRY' or tablename='8'")
        Dim f As New frmFinishingOrder
        f.Show()
        ' Button4 opens the Finishingtype0 dialog; the handler names the process, picks table 8,
        ' saves and closes the dialog so Run can return.
        Run(Sub() Fire(f.Button4, "Click"), onDialog:=Sub(d)
                                                           Dim m = CType(d, Finishingtype0)
                                                           m.txtname.Text = "T13 DRY"
                                                           m.cmbtable.Text = "8"
                                                           Fire(m.btnsave, "Click")
                                                           m.Close()
                                                       End Sub)
        ' Button7 is clicked before the check so the process list is reloaded and shows the new
        ' entry.
        Fire(f.Button7, "Click")
        Assert.Contains("T13 DRY", f.lbFinishingProcess.Items.Cast(Of String))
        ' The new process must not appear in finishingtype, the table that FinishingTests fills
        ' for the finishingProcess window.
        Assert.Empty(Sql("select * from finishingtype where finishingname='T13 DRY'").Rows)
        f.Close()
    End Sub

    ''' <summary>Order T13-BC: two lines of 2 carpets each, numbered from 913001 and 913003.</summary>
    Private Function Barcodes() As BarcodePrinter
        Start()
        Sql("delete from sheetdetails where osno='T13-BC'")
        Sql("insert into sheetdetails (osno,tno,design,color,siz,quantity,startbale,endbale) values('T13-BC',1,'D13','RED','5x8',2,'913001','913002'),('T13-BC',2,'D13','BLUE','4x6',2,'913003','913004')")
        Dim f As New BarcodePrinter
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub SmallLabelsForTheLineStartsInARange()
        Dim f = Barcodes()
        ' RadioButton5 is the small-label choice this test prints with.
        f.RadioButton5.Checked = True
        f.bfrom.Text = "913001"
        f.bto.Text = "913003"
        Dim t = Now
        Run(Sub() Fire(f.Button2, "Click"))
        ' The report file name carries the from and to numbers joined by "_".
        Dim text = Report("Print Barcode itm 913001_913003", t)
        Assert.Contains("Carpet No. : 913001" & vbTab & vbTab & vbTab & "Carpet No. : 913003", text)
        Assert.Contains("*913003*", text)
        Assert.DoesNotContain("913002", text)
        f.Close()
    End Sub

    <Fact>
    Public Sub BigLabelsForEveryCarpetOfTheOrder()
        Dim f = Barcodes()
        f.RadioButton6.Checked = True
        f.cmbbil.SelectedItem = "T13-BC"
        ' Choosing the order fills from and to with its lowest startbale and its highest endbale.
        Assert.Equal("913001-913004", f.bfrom.Text & "-" & f.bto.Text)
        Dim t = Now
        Run(Sub() Fire(f.Button2, "Click"))
        Dim text = Report("Print Barcode itm 913001_913004", t)
        For Each n In {"913001", "913002", "913003", "913004"}
            Assert.Contains("*" & n & "*", text)
        Next
        Assert.Contains("Colour  BLUE", text)
        f.Close()
    End Sub

    <Fact>
    Public Sub LabelsBySizeForTheCarpetsInStock()
        Sql("delete from finishedstock where quality='Q13B'")
        Sql("delete from purchase where quality='Q13B'")
        ' Two carpets share quality, design and size, but only T13B1 has instock 1; T13B2 with
        ' instock 0 must be left off the labels.
        Sql("insert into finishedstock (baleno,quality,design,siz,instock) values('T13B1','Q13B','D13B','6x9',1),('T13B2','Q13B','D13B','6x9',0)")
        ' @p0 binds the bale number; the colour GOLD on the label comes from this purchase row.
        Sql("insert into purchase values('OS13','01/04/2026','131',@p0,'T13SUP','Q13B','D13B','6x9','GOLD',10,'F',0,'','','0','26','1')", "T13B1")
        Sql("insert into purchase values('OS13','01/04/2026','131',@p0,'T13SUP','Q13B','D13B','6x9','GOLD',10,'F',0,'','','0','26','1')", "T13B2")
        Dim f = Barcodes()
        f.CheckBox1.Checked = True
        f.cmbsz.Text = "6x9"
        f.cmbconstr.Text = "Q13B"
        f.cmbqlt.Text = "D13B"
        Dim t = Now
        Run(Sub() Fire(f.Button2, "Click"))
        ' No carpet range is set in this mode, so the file name has nothing on either side of the
        ' "_".
        Dim text = Report("Print Barcode itm _", t)
        Assert.Contains("*T13B1*", text)
        Assert.Contains("Colour     GOLD", text)
        Assert.DoesNotContain("T13B2", text)
        f.Close()
    End Sub

    ''' <summary>MiscPayments on party T13 PARTY, invoice T13-INV: 2.5 x 10 - 1 and 1 x 6 (30 in all), 10 paid.</summary>
    Private Function Payments() As MiscPayments
        Start()
        Sql("delete from miscpur where party='T13 PARTY'")
        Sql("delete from miscpayment where name='T13 PARTY'")
        ' Each row is a quantity times a rate less a deduction: Soap is 2.5 × 10 − 1 = 24, Salt is
        ' 1 × 6 − 0 = 6, for 30 in all.
        Sql("insert into miscpur values('T13 PARTY','01/04/2026','T13-INV','Chem','Soap','Kg','2.5','10','1',''),('T13 PARTY','01/04/2026','T13-INV','Chem','Salt','Kg','1','6','0','')")
        ' The earlier payment of 10 under voucher V0 leaves a balance of 20.
        Sql("insert into miscpayment values('02/04/2026','T13 PARTY','10','','V0','T13-INV')")
        Dim f As New MiscPayments
        f.Show()
        f.partname.SelectedItem = "T13 PARTY"
        f.chno.SelectedItem = "T13-INV"
        Return f
    End Function

    Private Function Total(f As MiscPayments) As String
        ' Reads the list's last row, which is the Total row, across ten columns: label, seven
        ' blanks, amount, paid, balance.
        Return Row(f.list, f.list.Items.Count - 1, 10)
    End Function

    <Fact>
    Public Sub PaysAnInvoiceAndAsksBeforePayingMoreThanIsOwed()
        Dim f = Payments()
        Assert.Equal("Total|||||||30.0|10|20.0", Total(f))
        f.TextBox1.Text = "V1"
        f.TextBox3.Text = "15"
        Run(Sub() Fire(f.Button2, "Click"))
        ' Paying 15 under V1 raises paid to 25 and cuts the balance from 20 to 5.0.
        Assert.Equal("Total|||||||30.0|25|5.0", Total(f))
        f.TextBox1.Text = "V2"
        f.TextBox3.Text = "10"
        Said.Clear()
        ' 10 is more than the 5 left. The warning is answered No, so no payment row is added and
        ' only V0 and V1 remain.
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.No)
        Assert.Contains("greater than balance", Said.Single())
        Assert.Equal(2, Sql("select * from miscpayment where name='T13 PARTY'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintsTheStatementToExcel()
        Dim f = Payments()
        Dim t = Now
        Fire(f.Button3, "Click")
        ' The statement's file name contains a space before the invoice number, so the prefix
        ' starts with " T13-INV".
        Dim text = Report(" T13-INV", t)
        Assert.Contains("T13 PARTY", text)
        ' The Soap line reads quantity 2.5, unit Kg, rate 10, gross 25.0, deduction 1, net 24.0.
        Assert.Contains("Soap" & vbTab & "2.5" & vbTab & "Kg" & vbTab & "10" & vbTab & "25.0" & vbTab & "1" & vbTab & "24.0", text)
        Assert.Contains("Total" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "30.0" & vbTab & "10" & vbTab & "20.0", text)
        f.Close()
    End Sub
End Class
