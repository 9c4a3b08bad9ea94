Imports System.IO

''' <summary>
''' finishingProcess (main window "&amp;Finishing"): issue stock carpets to a finisher, receive
''' them back, stock transfer, move between processes, and its reports and challan print.
''' Rows use keys starting T12; types T12 WASH / T12 CLIP use the run-time tables finishing9 / 10.
''' </summary>
Public Class FinishingTests
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this constructor resets the T12 data before
    ''' every test. It deletes leftover rows whose keys start with T12, then inserts two finishing
    ''' types, one finisher and one rate. Rows without that prefix are left alone. finishingstock is
    ''' not in the cleared list, so tests that use it clear it themselves.
    ''' </summary>
    Sub New()
        Start()
        For Each t In {"rawstock", "finishedstock", "tempstock", "finishing9", "finishing10"}
            Sql("delete from " & t & " where baleno like 'T12%'")
        Next
        ' Types, rates and the finisher are deleted before they are inserted again below. A row
        ' left over from a run that stopped midway therefore cannot make these inserts meet a
        ' duplicate.
        Sql("delete from finishingtype where finishingname like 'T12%'")
        Sql("delete from finishingrate where fintype like 'T12%'")
        Sql("delete from finisherrate where fid like 'T12%'")
        Sql("delete from finisher where fid like 'T12%'")
        Sql("insert into finishingtype values ('T12 WASH', '9'), ('T12 CLIP', '10')")
        Sql("insert into finisher (fid, nam, street, city) values ('T12F', 'Washer', 'Mill Road', 'Bhadohi')")
        ' Only T12 WASH gets a rate: 10 for quality T12Q, design T12D and unit F. Issued stores
        ' the same 10, and tests that expect rate1 to be 10 or an amount of 400.00 (area 40 × 10)
        ' depend on it.
        Sql("insert into finishingrate values ('T12 WASH', 'T12Q', 'T12D', 'F', '10')")
        ' Tests read Said.Last() for the latest message. Clearing Said here keeps messages from an
        ' earlier test out of that check.
        Said.Clear()
    End Sub

    ''' <summary>A carpet in rawstock (unit F, size 5x8), in stock or not.</summary>
    Sub Carpet(no As String, Optional instock As Integer = 1)
        ' The values follow the rawstock column order that saveRecieved also uses. The eighth
        ' value is the instock flag: 1 keeps the carpet available and 0 marks it taken. @p0 and
        ' @p1 take no and instock in that order.
        Sql("insert into rawstock values ('T12-O', @p0, 'T12Q', 'T12D', '5x8', 'RED', 'R', @p1, 'F', '', 'rem', '01/01/2026', '1')", no, instock)
    End Sub

    ''' <summary>A carpet issued to T12F under challan 7 (finishing9 = T12 WASH, rate 10, area 40).</summary>
    Sub Issued(no As String, Optional table As String = "finishing9", Optional instock As Integer = 1)
        ' The rawstock row is always written with instock 0, as an issued carpet has. The instock
        ' argument only goes into the finishing row, where the tests treat 1 as still with the
        ' finisher and 0 as received.
        Carpet(no, 0)
        ' The table name is joined into the text, so only trusted test values such as finishing9
        ' or finishing10 are passed. Challan 7, size 5x8, area 40 and rate 10 are the values the
        ' report and print tests expect.
        Sql("insert into " & table & " values ('T12-O', 'T12F', @p0, @p1, 'F', 'rem', '02/03/2026', 7, 'Whole Area', '---', '5x8', '40', '10', '0', '---', '0', '20/03/2026')", no, instock)
    End Sub

    Function Open() As finishingProcess
        Dim f As New finishingProcess
        ' Show raises the form's Load, so its lists are filled before a test drives the controls.
        f.Show()
        Return f
    End Function

    ''' <summary>The Recieve tab with T12 WASH picked and finisher T12F's name chosen.</summary>
    Function OpenReceive() As finishingProcess
        Dim f = Open()
        ' Index 1 is the receive tab. A test that opens this way expects listMainRec to hold
        ' T12F's open T12 WASH issues.
        f.TabControl1.SelectedIndex = 1
        Pick(f.listFinRec, "T12 WASH")
        f.cmbFinRec.Text = "Washer"
        Return f
    End Function

    Sub Pick(list As ListView, text As String)
        ' First throws when no item has that text, so a missing type or stock name fails the test
        ' at this point.
        list.Items.Cast(Of ListViewItem).First(Function(x) x.Text = text).Selected = True
    End Sub

    Sub Enter(box As Control, text As String)
        box.Text = text
        ' Only Enter is sent, after the text is set. The form's KeyDown handler reacts to it as to
        ' a typed carpet number.
        Fire(box, "KeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub IssueByCarpetNumberSavesTheChallanAndTakesCarpetsOutOfStock()
        Carpet("T12-C1") : Carpet("T12-C2")
        ' First run: no Imagesnm file yet; choosing the finisher makes it and the folder it names.
        File.Delete(Path.Combine(Application.StartupPath, "Imagesnm"))
        ' The expected challan is the highest in finishing9 plus one. Val turns an empty max into
        ' 0, so an empty table gives 1 and a highest of 12 gives 13.
        Dim challan = Val(Sql("select max(challan) from finishing9").Rows(0)(0).ToString()) + 1
        Dim f = Open()
        Pick(f.listIssue, "T12 WASH")
        ' Picking the type on its own fills the challan box, before any finisher is chosen.
        Assert.Equal(challan.ToString(), f.txtChallanNo.Text)
        f.cmbFinId.Text = "T12F"
        Assert.True(Directory.Exists(GetImageDirnm()))
        Enter(f.ComboBox1, "T12-C1")
        Enter(f.ComboBox1, "T12-C2")
        Assert.Equal(2, f.ListView1.Items.Count)
        ' Both carpets are listed. The second is then selected and Button13 removes it, so only
        ' T12-C1 is issued.
        f.ListView1.Items(1).Selected = True
        Fire(f.Button13, "Click")
        ' Run is given DialogResult.Yes for the confirmation that the issue asks for.
        Run(Sub() Fire(f.btnIssue, "Click"), DialogResult.Yes)
        f.Close()
        Dim r = Sql("select id, instock, challan, rate1, rdat, osno from finishing9 where baleno like 'T12%'")
        Assert.Equal(1, r.Rows.Count)
        Assert.Equal({"T12F", "1", challan.ToString(), "10", "---", "T12-O"}, r.Rows(0).ItemArray.Select(Function(x) x.ToString()))
        ' Only the issued carpet leaves rawstock. The removed T12-C2 keeps instock 1.
        Assert.Equal("0", Sql("select instock from rawstock where baleno='T12-C1'").Rows(0)(0).ToString())
        Assert.Equal("1", Sql("select instock from rawstock where baleno='T12-C2'").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub IssueNeedsATypeAndTakesACarpetOnce()
        Carpet("T12-C1")
        Dim f = Open()
        f.cmbFinId.Text = "T12F"
        ' With no type picked, entering a carpet adds no row and records the type message.
        Run(Sub() Enter(f.ComboBox1, "T12-C1"))
        Assert.Equal(0, f.ListView1.Items.Count)
        Assert.Contains("Please Select Finishing Type", Said.Last())
        Pick(f.listIssue, "T12 WASH")
        Enter(f.ComboBox1, "T12-C1")
        ' The same number entered a second time is refused, so the list keeps one row.
        Run(Sub() Enter(f.ComboBox1, "T12-C1"))
        ' The form is closed before the asserts, and its list items are still read afterwards.
        ' Later tests do the same.
        f.Close()
        Assert.Equal(1, f.ListView1.Items.Count)
        Assert.Contains("This Carpet already selected", Said.Last())
    End Sub

    <Fact>
    Public Sub ReceiveByCarpetNumberClosesTheIssueAndPutsTheCarpetInTempStock()
        Issued("T12-C3")
        Dim f = OpenReceive()
        Assert.Contains("T12-C3", f.listMainRec.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        Enter(f.ComboBox2, "T12-C3")
        ' TextBox4 holds the penalty, stored as 5 on receive together with instock 0 and today's
        ' date in dd/MM/yyyy.
        f.TextBox4.Text = "5"
        Fire(f.Button15, "Click")
        Run(Sub() Fire(f.Button17, "Click"), DialogResult.Yes)
        f.Close()
        Dim r = Sql("select instock, rdat, penalty from finishing9 where baleno='T12-C3'").Rows(0)
        Assert.Equal({"0", DateTime.Today.ToString("dd/MM/yyyy"), "5"}, r.ItemArray.Select(Function(x) x.ToString()))
        Assert.Equal("1", Sql("select instock from tempstock where baleno='T12-C3'").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub ReturnDeletesTheIssueAndPutsTheCarpetBackInStock()
        Issued("T12-C3")
        Dim f = OpenReceive()
        ' With CheckBox4 ticked the save works as a return. The finishing9 row is deleted instead
        ' of closed, and the rawstock instock goes back to 1.
        f.CheckBox4.Checked = True
        Enter(f.ComboBox2, "T12-C3")
        Run(Sub() Fire(f.Button17, "Click"), DialogResult.Yes)
        f.Close()
        Assert.Equal(0, Sql("select * from finishing9 where baleno='T12-C3'").Rows.Count)
        Assert.Equal("1", Sql("select instock from rawstock where baleno='T12-C3'").Rows(0)(0).ToString())
        Assert.Contains("Returne", Said.Last())
    End Sub

    <Fact>
    Public Sub RemoveTakesOutEverySelectedCarpet()
        Carpet("T12-C1") : Carpet("T12-C2") : Carpet("T12-C3")
        Issued("T12-C4") : Issued("T12-C5") : Issued("T12-C6")
        Dim f = Open()
        Pick(f.listIssue, "T12 WASH")
        f.cmbFinId.Text = "T12F"
        For Each n In {"T12-C1", "T12-C2", "T12-C3"}
            Enter(f.ComboBox1, n)
        Next
        ' Two rows are selected at once, so a single Button13 click must drop both and leave
        ' T12-C1.
        f.ListView1.Items(1).Selected = True
        f.ListView1.Items(2).Selected = True
        Fire(f.Button13, "Click")
        f.TabControl1.SelectedIndex = 1
        Pick(f.listFinRec, "T12 WASH")
        f.cmbFinRec.Text = "Washer"
        For Each n In {"T12-C4", "T12-C5", "T12-C6"}
            Enter(f.ComboBox2, n)
        Next
        ' Here the selected rows are 0 and 2, which are not next to each other, so T12-C5 in the
        ' middle must be kept.
        f.ListView2.Items(0).Selected = True
        f.ListView2.Items(2).Selected = True
        Fire(f.Button14, "Click")
        f.Close()
        Assert.Equal({"T12-C1"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        Assert.Equal({"T12-C5"}, f.ListView2.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Sub

    <Fact>
    Public Sub StockTransferMovesCarpetsFromRawToFinishedStock()
        Carpet("T12-C4")
        Dim f = Open()
        ' CheckBox2 switches to stock transfer and makes btnSendToStock visible. The carpet then
        ' moves from rawstock (instock 0) to finishedstock (instock 1).
        f.CheckBox2.Checked = True
        Assert.True(f.btnSendToStock.Visible)
        Pick(f.listFin, "Raw Stock")
        Enter(f.ComboBox1, "T12-C4")
        Fire(f.btnSendToStock, "Click")
        Run(Sub() Fire(f.btnSend, "Click"), DialogResult.Yes)
        f.Close()
        Assert.Equal("0", Sql("select instock from rawstock where baleno='T12-C4'").Rows(0)(0).ToString())
        Assert.Equal("1", Sql("select instock from finishedstock where baleno='T12-C4'").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub MoveToAnotherProcessCarriesTheIssueOver()
        Issued("T12-C5")
        ' finishing10 already holds a row for the same carpet with challan 3 and instock 0. After
        ' the move it must also hold one in-stock row that carries challan 7 from the finishing9
        ' issue.
        Sql("insert into finishing10 (osno, id, baleno, instock, challan) values ('T12-O', 'T12F', 'T12-C5', 0, 3)")
        Dim f = OpenReceive()
        ' The move works on checked items in listMainRec, not on selected ones.
        f.listMainRec.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T12-C5").Checked = True
        Fire(f.btnMoveTo, "Click")
        ' Move with no process chosen fails; the move after it still works.
        Run(Sub() Fire(f.btnMove, "Click"))
        Assert.Contains("Error While Read Data", Said.Last())
        f.cmbMoveTo.SelectedItem = "T12 CLIP"
        Run(Sub() Fire(f.btnMove, "Click"))
        f.Close()
        Assert.Equal(0, Sql("select * from finishing9 where baleno='T12-C5'").Rows.Count)
        Assert.Equal(1, Sql("select * from finishing10 where baleno='T12-C5' and instock=1 and challan=7").Rows.Count)
    End Sub

    Function All(c As Control) As IEnumerable(Of Control)
        ' Returns every control below c, depth first, each one before its children. c itself is
        ' not included.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>Opens a report from its button and returns its list after Show.</summary>
    Function Report(button As Button, fill As Action(Of Form)) As String()
        Dim rows As String() = Nothing
        ' onDialog receives the form that the button opens. fill sets its filters, then &Show is
        ' clicked and the first ListView found is read. Each row is turned into its sub-item texts
        ' joined by "|". rows stays Nothing if no dialog reaches onDialog.
        Run(Sub() Fire(button, "Click"), onDialog:=Sub(d)
                                                        fill(d)
                                                        Fire(All(d).OfType(Of Button).First(Function(b) b.Text = "&Show"), "Click")
                                                        Dim lv = All(d).OfType(Of ListView).First()
                                                        rows = lv.Items.Cast(Of ListViewItem).Select(Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
                                                        d.Close()
                                                    End Sub)
        Return rows
    End Function

    <Fact>
    Public Sub ReportsShowTheIssuedAndReceivedCarpets()
        Issued("T12-C6")
        ' T12-C7 is received, with instock 0 and a receive date. The balance report must leave it
        ' out, while the order report lists it as Received.
        Issued("T12-C7", instock:=0)
        Sql("update finishing9 set rdat='05/03/2026' where baleno='T12-C7'")
        Dim f = Open()
        Dim bal = Report(f.Button19, Sub(d) CType(d, FinishingBalance).cmbType.Text = "T12 WASH")
        Assert.Contains("T12 WASH|T12F|T12-C6|T12-O|02/03/2026|7|20/03/2026|5x8", bal)
        Assert.DoesNotContain(bal, Function(x) x.Contains("T12-C7"))
        Dim ord = Report(f.Button34, Sub(d) CType(d, OrderIssRecReport).cmbOrder.Text = "T12-O")
        Assert.Contains("T12 WASH|T12-C7|T12F|7|02/03/2026|5x8|40|05/03/2026|0|Received", ord)
        Dim iss = Report(f.Button18, Sub(d)
                                         Dim r = CType(d, iss_rec_report)
                                         r.cmbType.Text = "T12 WASH"
                                         r.Datfrom.Value = New Date(2026, 3, 1)
                                         r.Datto.Value = New Date(2026, 3, 31)
                                     End Sub)
        ' The last column is area times rate: 40 × 10 = 400.00.
        Assert.Contains("T12-C7|T12-O|T12F|7|02/03/2026|05/03/2026|5x8|40|10|0|400.00", iss)
        Dim po = Report(f.Button37, Sub(d) CType(d, Finishing_Report_PO_Wise).cmbOrder.Text = "T12-O")
        ' Order T12-O has two T12 WASH issues here, one received and one still out, and its row
        ' must read 2|1|1.
        Assert.Contains("T12 WASH|2|1|1", po)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportTabListsTheIssuesOfATypeAndPrintsThem()
        Issued("T12-C9")
        Dim f = Open()
        ' Index 2 is the report tab, where Button30 fills ListView3 for the chosen type and date
        ' range.
        f.TabControl1.SelectedIndex = 2
        f.cmbfntyp.Text = "T12 WASH"
        f.Datfrom.Value = New Date(2026, 3, 1)
        f.Datto.Value = New Date(2026, 3, 31)
        Fire(f.Button30, "Click")
        Dim row = f.ListView3.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(1).Text = "T12-C9")
        Assert.Equal("02/03/2026|T12-C9|T12Q|T12D|RED|5x8", String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(6).Select(Function(x) x.Text)))
        ' The files present before printing are recorded, so Except leaves only the file that
        ' Button20 writes. Single fails if there is no new file or more than one.
        Dim before = Directory.GetFiles(XlReport, "fin_details_*")
        Run(Sub() Fire(f.Button20, "Click"))
        f.Close()
        Assert.Contains("T12-C9", File.ReadAllText(Directory.GetFiles(XlReport, "fin_details_*").Except(before).Single()))
    End Sub

    <Fact>
    Public Sub ReportTabShowsAFinishedStockCarpetAndTotalsEveryReceivedRow()
        Issued("T12-C8", instock:=0)
        ' T12-C8 has no rawstock row, only a finishedstock row with color BLUE, so the report must
        ' take its color from finishedstock.
        Sql("delete from rawstock where baleno='T12-C8'")
        Sql("insert into finishedstock values ('T12-O', 'T12-C8', 'T12Q', 'T12D', '5x8', 'BLUE', 'R', 1, 'F', '', 'rem', '01/01/2026', '1')")
        Issued("T12-C9", instock:=0)
        ' T12-C9 gets an empty rate1. The total in column 10 of the last row must still be 400,
        ' from C8's 40 × 10 plus 0 for C9.
        Sql("update finishing9 set issuedat='03/03/2026', rate1='' where baleno='T12-C9'")
        Dim f = Open()
        f.TabControl1.SelectedIndex = 2
        f.cmbfntyp.Text = "T12 WASH"
        f.Datfrom.Value = New Date(2026, 3, 1)
        f.Datto.Value = New Date(2026, 3, 31)
        Fire(f.Button30, "Click")
        f.Close()
        Dim rows = f.ListView3.Items.Cast(Of ListViewItem).Select(Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
        Assert.StartsWith("02/03/2026|T12-C8|T12Q|T12D|BLUE|5x8|40.00|", rows.Single(Function(x) x.Contains("T12-C8")))
        Assert.Equal("400", rows.Last().Split("|"c)(10))
    End Sub

    ''' <summary>
    ''' Both print tests look for new files in this folder under the startup path.
    ''' </summary>
    ReadOnly XlReport As String = Path.Combine(Application.StartupPath, "Common Files", "XL_report")

    <Fact>
    Public Sub ChallanPrintWritesTheChallanLines()
        Issued("T12-C8")
        Dim f = Open()
        Fire(f.Button41, "Click")
        f.cbFinishgType.SelectedItem = "T12 WASH"
        f.cbFinisherId.SelectedItem = "T12F"
        ' Once type and finisher are chosen, challan 7, which Issued uses, must be offered.
        Assert.Contains("7", f.cbChallanNo.Items.Cast(Of String))
        f.Close()
        ' The print form is opened through prntrec's menu item. Its default instance is then
        ' filled and printed.
        Fire(My.Forms.prntrec.FinishingChallanPrintToolStripMenuItem, "Click")
        Dim p = My.Forms.finishing_print
        p.cmbType.SelectedItem = "T12 WASH"
        p.cmbId.SelectedItem = "T12F"
        p.cmbChallan.SelectedItem = "7"
        Dim before = Directory.GetFiles(XlReport, "finishing_challan_7_*")
        Run(Sub() Fire(p.btnPrint, "Click"))
        p.Close()
        Dim text = File.ReadAllText(Directory.GetFiles(XlReport, "finishing_challan_7_*").Except(before).Single())
        ' The challan line is tab separated: serial 1, carpet, order, quality, design, color,
        ' size, area 40, rate 10 and amount 400.00.
        Assert.Contains("1" & vbTab & "T12-C8" & vbTab & "T12-O" & vbTab & "T12Q" & vbTab & "T12D" & vbTab & "RED" & vbTab & "5x8" & vbTab & "40" & vbTab & "10" & vbTab & "400.00", text)
    End Sub

    <Fact>
    Public Sub IssueQntyWiseAddsTheFirstCarpetsOfTheQualityChosen()
        Carpet("T12-C1") : Carpet("T12-C2") : Carpet("T12-C3")
        ' T12-C2 is moved to another quality, so the quantity-wise list for T12Q holds only C1 and
        ' C3. It is sorted before comparing because the list order is not fixed.
        Sql("update rawstock set quality='T12R' where baleno='T12-C2'")
        Dim f = Open()
        Pick(f.listIssue, "T12 WASH")
        f.cmbFinId.Text = "T12F"
        Pick(f.listFin, "Raw Stock")
        f.RadioButton7.Checked = True
        Enter(f.ComboBox9, "T12Q")
        Assert.Equal({"T12-C1", "T12-C3"}, f.lishMain.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).OrderBy(Function(x) x))
        ' A quantity of 1 moves one carpet to ListView1 and leaves the other in lishMain. Which
        ' one moves is not fixed, so the test only checks that they differ.
        f.TextBox7.Text = "1"
        Fire(f.Button42, "Click")
        f.Close()
        Assert.Equal(1, f.ListView1.Items.Count)
        Assert.Equal(1, f.lishMain.Items.Count)
        Assert.NotEqual(f.ListView1.Items(0).Text, f.lishMain.Items(0).Text)
    End Sub

    <Fact>
    Public Sub SortOrdersTheStockListByDate()
        Carpet("T12-C1") : Carpet("T12-C2") : Carpet("T12-C3")
        ' The dates are stored as day-first text. Sorted as text they would give C3, C1, C2, so
        ' the expected C3, C2, C1 holds only when they are compared as dates.
        Sql("update rawstock set recdat=case baleno when 'T12-C1' then '05/02/2026' when 'T12-C2' then '20/01/2026' else '01/03/2025' end where baleno like 'T12%'")
        Dim f = Open()
        f.RadioButton7.Checked = True
        Enter(f.ComboBox9, "T12Q")
        f.sb.Text = "Date"
        Fire(f.btnSort, "Click")
        f.Close()
        Assert.Equal({"T12-C3", "T12-C2", "T12-C1"}, f.lishMain.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Sub

    <Fact>
    Public Sub ReceiveRangeAddsTheCarpetsUpToTheToChosen()
        Issued("T12-C3") : Issued("T12-C4") : Issued("T12-C5")
        Dim f = OpenReceive()
        Assert.True(f.ComboBox19.Enabled)
        Assert.Contains("T12-C5", f.ComboBox19.Items.Cast(Of String))
        f.ComboBox2.Text = "T12-C3"
        ' Button46 with no To carpet only shows a message. With T12-C4 chosen, the range adds both
        ' ends and nothing after C4.
        Run(Sub() Fire(f.Button46, "Click"))
        Assert.Contains("Please Select To Carpet No", Said.Last())
        f.ComboBox19.Text = "T12-C4"
        Fire(f.Button46, "Click")
        f.Close()
        Assert.Equal({"T12-C3", "T12-C4"}, f.ListView2.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Sub

    <Fact>
    Public Sub ReceiveQntyWiseShowsTheOrderChosenAndAddsItsFirstCarpets()
        Issued("T12-C3") : Issued("T12-C4") : Issued("T12-C5") : Issued("T12-C6")
        ' C5 moves to order T12-P and C6 to finisher T12G, so only C3 and C4 match T12-O for T12F.
        ' A quantity of 1 then takes C3 first.
        Sql("update finishing9 set osno='T12-P' where baleno='T12-C5'")
        Sql("update finishing9 set id='T12G' where baleno='T12-C6'")
        Dim f = OpenReceive()
        f.RadioButton3.Checked = True
        Enter(f.ComboBox14, "T12-O")
        Assert.Equal({"T12-C3", "T12-C4"}, f.listMainRec.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        f.TextBox8.Text = "1"
        Fire(f.Button43, "Click")
        f.Close()
        Assert.Equal("T12-C3", f.ListView2.Items.Cast(Of ListViewItem).Single().Text)
        Assert.Equal("T12-C4", f.listMainRec.Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    <Fact>
    Public Sub StockFilterByQualityDesignAndSizeListsOnlyThatSize()
        Carpet("T12-C1") : Carpet("T12-C2")
        ' Only the size differs between the two carpets, so the size filter alone decides that
        ' T12-C1 is listed.
        Sql("update rawstock set siz='6x9' where baleno='T12-C2'")
        Dim f = Open()
        Pick(f.listFin, "Raw Stock")
        f.RadioButton7.Checked = True
        f.ComboBox9.Text = "T12Q"
        f.ComboBox12.Text = "T12D"
        f.ComboBox10.Text = "5x8"
        Fire(f.Button47, "Click")
        f.Close()
        Assert.Equal({"T12-C1"}, f.lishMain.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Sub

    <Fact>
    Public Sub IssueGivesACarpetBackFromTheSameFinisherNoRateAndARangeTakesEachCarpetOnce()
        Carpet("T12-C1")
        ' An earlier finishing9 row gives T12F carpet T12-C1 under challan 6 with instock 0.
        ' Entering it again lists it with rate 0 in column 8.
        Sql("insert into finishing9 values ('T12-O', 'T12F', 'T12-C1', 0, 'F', 'rem', '02/03/2026', 6, 'Whole Area', '---', '5x8', '40', '10', '0', '05/03/2026', '0', '20/03/2026')")
        ' finishingstock is cleared before and after this test because the constructor does not
        ' clear it.
        Sql("delete from finishingstock where baleno like 'T12%'")
        For Each no In {"T12-C7", "T12-C8", "T12-C9"}
            Sql("insert into finishingstock values ('T12-O', @p0, 'T12Q', 'T12D', '5x8', 'RED', 'R', 1, 'F', '', 'rem', '01/01/2026', '1')", no)
        Next
        Dim f = Open()
        Pick(f.listIssue, "T12 WASH")
        f.cmbFinId.Text = "T12F"
        Enter(f.ComboBox1, "T12-C1")
        Assert.Equal(0, Val(f.ListView1.Items(0).SubItems(8).Text))
        f.txtRate1.Text = "10"
        ' The first range is the single carpet C8. The second, C7 to C9, must add C7 and C9 but
        ' not C8 again, which gives C1, C8, C7, C9.
        f.ComboBox1.Text = "T12-C8" : f.ComboBox18.Text = "T12-C8"
        Run(Sub() Fire(f.Button45, "Click"))
        f.ComboBox1.Text = "T12-C7" : f.ComboBox18.Text = "T12-C9"
        Run(Sub() Fire(f.Button45, "Click"))
        f.Close()
        Sql("delete from finishingstock where baleno like 'T12%'")
        Assert.Equal({"T12-C1", "T12-C8", "T12-C7", "T12-C9"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Sub

    <Fact>
    Public Sub IssueGivesACarpetBackFromTempStockToTheSameFinisherWithNoRate()
        Issued("T12-C3", instock:=0)
        Sql("insert into tempstock values ('T12-O', 'T12-C3', 'T12Q', 'T12D', '5x8', 'RED', 'R', 1, 'F', '', 'rem', '05/03/2026', '1')")
        Dim f = Open()
        Pick(f.listIssue, "T12 WASH")
        f.cmbFinId.Text = "T12F"
        Enter(f.ComboBox1, "T12-C3")
        f.Close()
        ' SubItems(11) names the table the carpet was found in, tempstock here. Its rate column is
        ' 0, as in the test above.
        Assert.Equal("tempstock", f.ListView1.Items(0).SubItems(11).Text)
        Assert.Equal(0, Val(f.ListView1.Items(0).SubItems(8).Text))
    End Sub

    <Fact>
    Public Sub SendToTempStockCopiesACarpetFoundOnlyInFinishedStock()
        Issued("T12-C4")
        ' The carpet is found only in finishedstock, with color BLUE and instock 0. The copy into
        ' tempstock must take BLUE and set instock 1.
        Sql("delete from rawstock where baleno='T12-C4'")
        Sql("insert into finishedstock values ('T12-O', 'T12-C4', 'T12Q', 'T12D', '5x8', 'BLUE', 'R', 0, 'F', '', 'rem', '01/01/2026', '1')")
        Dim f = OpenReceive()
        Enter(f.ComboBox2, "T12-C4")
        Fire(f.Button4, "Click")
        f.rbTempRec.Checked = True
        Run(Sub() Fire(f.Button10, "Click"))
        f.Close()
        Assert.Equal("BLUE|1", String.Join("|", Sql("select color, instock from tempstock where baleno='T12-C4'").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub SendToTempStockOfACarpetWhoseStockRowIsGoneShowsTheErrorAndKeepsItIssued()
        Issued("T12-C4")
        Dim f = OpenReceive()
        Enter(f.ComboBox2, "T12-C4")
        ' The rawstock row is deleted after the carpet is listed. The send then records the read
        ' error, and the finishing9 row keeps instock 1.
        Sql("delete from rawstock where baleno='T12-C4'")
        Fire(f.Button4, "Click")
        f.rbTempRec.Checked = True
        Run(Sub() Fire(f.Button10, "Click"))
        f.Close()
        Assert.Contains("Error While Read Data", Said.Last())
        Assert.Equal("1", Sql("select instock from finishing9 where baleno='T12-C4'").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub ReceiveSkipsACarpetWithNoStockRowAndListsTheNextWithItsArea()
        Issued("T12-C3") : Issued("T12-C4")
        Sql("delete from rawstock where baleno='T12-C3'")
        ' The unit 'F ' has a trailing space but must still give area 40 for T12-C4. T12-C3 has no
        ' rawstock row, so entering it adds nothing.
        Sql("update finishing9 set unit='F ' where baleno='T12-C4'")
        Dim f = OpenReceive()
        Run(Sub() Enter(f.ComboBox2, "T12-C3"))
        Run(Sub() Enter(f.ComboBox2, "T12-C4"))
        f.Close()
        Assert.Equal({"T12-C4"}, f.ListView2.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        Assert.Equal(40, Val(f.ListView2.Items(0).SubItems(7).Text))
    End Sub

    <Fact>
    Public Sub EditSavesTheOptionChosenWithoutAnEarlierEditsValues()
        Issued("T12-C3") : Issued("T12-C4")
        Dim f = OpenReceive()
        For Each x As ListViewItem In f.listMainRec.Items
            ' Checked is set for C3 and C4 and cleared on every other row before Button11 fills
            ' listEdit.
            x.Checked = x.Text = "T12-C3" Or x.Text = "T12-C4"
        Next
        Fire(f.Button11, "Click")
        Dim pick = Sub(no As String) f.listEdit.Items.Cast(Of ListViewItem).First(Function(x) x.Text = no).Selected = True
        pick("T12-C3")
        f.rbRunningEdit.Checked = True
        f.chklenEdit.Checked = True : f.chkHeightEdit.Checked = True
        ' C3 is saved as running with lengths 8 and 5 and rate 3. C4 is then saved with nothing
        ' changed and must keep its Issued values, not C3's.
        f.txtlen1Edit.Text = "8" : f.txtlen2Edit.Text = "5" : f.txtRate2Edit.Text = "3"
        Run(Sub() Fire(f.btnUpdate, "Click"))
        pick("T12-C4")
        Run(Sub() Fire(f.btnUpdate, "Click"))
        pick("T12-C3")
        ' Saving C3 again as Squire must replace its running option.
        f.rbSquireEdit.Checked = True
        Run(Sub() Fire(f.btnUpdate, "Click"))
        f.Close()
        Dim row = Function(no As String) String.Join("|", Sql("select lenoption, suboption, len1, len2, rate2 from finishing9 where baleno=@p0", no).Rows(0).ItemArray)
        Assert.Equal("Whole Area|---|5x8|40|0", row("T12-C4"))
        Assert.StartsWith("Squire|", row("T12-C3"))
    End Sub

    <Fact>
    Public Sub AddWithNoCarpetOrNoQuantityDoesNotFail()
        Dim f = Open()
        ' Button12 is clicked with no carpet entered. Then the quantity 'two', which is not a
        ' number, must leave ListView1 empty and record the Check qnty message.
        Run(Sub() Fire(f.Button12, "Click"))
        f.RadioButton7.Checked = True
        f.TextBox7.Text = "two"
        Run(Sub() Fire(f.Button42, "Click"))
        f.Close()
        Assert.Equal(0, f.ListView1.Items.Count)
        Assert.Contains("Check qnty", Said.Last())
    End Sub
End Class
