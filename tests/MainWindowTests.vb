Imports System.IO
Imports System.Reflection

Public Class MainWindowTests
    ' Buyer T3B: order T3-1 (10 ordered, 4 issued; two lines; 3 carpets received, 2 of them packed)
    ' and order T3-2, fully issued.
    Private Function MainWindowWithOrders(buyer As String) As prntrec
        ' Rows for order numbers starting with T3- and for buyer T3B are deleted first, so each
        ' run starts from the same data whatever an earlier run left behind.
        Start()
        Sql("delete from ordersheet where osno like 'T3-%'")
        Sql("delete from sheetdetails where osno like 'T3-%'")
        Sql("delete from finishedstock where osno like 'T3-%'")
        Sql("delete from buyer where bcode='T3B'")
        Sql("insert into buyer (bcode) values ('T3B')")
        Sql("insert into ordersheet (osno, dat, buyercode, totqnty, issueqnty, len, dd) values ('T3-1','01/03/2026','T3B',10,4,'F','30/04/2026'), ('T3-2','02/03/2026','T3B',5,5,'F','30/05/2026')")
        Sql("insert into sheetdetails (osno, quality, design, color, siz, quantity, isueqnty) values ('T3-1','Q1','D1','Red','5x8',6,4), ('T3-1','Q1','D2','Blue','4x6',4,0)")
        ' The three finished carpets are the ones counted by the balance lists: the received list
        ' is expected to show 3 for T3-1 and the packed list 2.
        Sql("insert into finishedstock (osno, quality, design, color, siz, instock) values ('T3-1','Q1','D1','Red','5x8',1), ('T3-1','Q1','D1','Red','5x8',0), ('T3-1','Q1','D1','Red','5x8',0)")
        Dim f As New prntrec
        ' Load is raised directly without showing the form, so the balance lists fill without a
        ' window on screen.
        Fire(f, "Load")
        ' An empty buyer leaves the unfiltered list that Load builds; any other value is typed
        ' into the buyer box and confirmed with Enter, as a user would.
        If buyer <> "" Then
            f.ComboBox1.Text = buyer
            Fire(f.ComboBox1, "KeyDown", New KeyEventArgs(Keys.Enter))
        End If
        Return f
    End Function

    Private Function Rows(lv As ListView) As String()
        ' Each item becomes its subitem texts joined by "|", so empty cells show as adjacent bars;
        ' a blank eight-column row reads "|||||||".
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' A control or menu item of the main window, by name.
    Private Function Part(f As prntrec, name As String) As Object
        ' The name is looked up as a non-public instance property of prntrec; a name with no such
        ' property makes GetProperty return Nothing, and the GetValue call then throws.
        Return GetType(prntrec).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
    End Function

    <Fact>
    Public Sub StartFillsTheCompanyStateAndTheClockTicks()
        ' Of the two companies only Test Carpets is marked 'Y', so the assertions below expect
        ' ConnectToDatabase2 to pick that one and load its contact fields.
        Sql("delete from mysql.company")
        Sql("insert into mysql.company (name, year, isdefault, mobile, email, gstno) values ('Other Rugs', '2020-21', 'N', '', '', ''), ('Test Carpets', '2026-27', 'Y', '5550100', 'mail@test', '09ABC')")
        ConnectToDatabase2()
        Assert.Equal("Y", isdefault)
        Assert.Equal(CInt(Sql("select id from mysql.company where name='Test Carpets'").Rows(0)(0)), CompanyID)
        ' The three company globals are joined with spaces so a single assertion checks all of
        ' them, in GST, mail, mobile order.
        Assert.Equal("09ABC mail@test 5550100", compgst & " " & compmail & " " & compmob)
        ' The lookup passes the name in lower case, so the test expects CompanyNameList to hold
        ' lower-case names; a missing entry gives index -1.
        Assert.True(IsCompanyExists("Other Rugs") AndAlso IsDefaultList(CompanyNameList.IndexOf("test carpets")) = "Y")
        Dim f As New prntrec
        Fire(f, "Load")
        Assert.True(f.Timer1.Enabled)
        Fire(f.Timer1, "Tick")
        ' The tick must write the time as hh:mm:ss, two digits each.
        Assert.Matches("^\d\d:\d\d:\d\d$", f.tim.Text)
        Assert.Equal(Format(Now, "dd/MM/yyyy"), f.dat.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BalanceListsShowTheOpenOrders()
        Dim f = MainWindowWithOrders("")
        ' Contains is used because the unfiltered list may hold other buyers' orders; the balance
        ' 6 is 10 ordered minus 4 issued.
        Assert.Contains("T3B|T3-1|01/03/2026|10|4|6|F|30/04/2026", Rows(f.ListView1))
        f.ComboBox1.Text = "T3B"
        Fire(f.ComboBox1, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' With the T3B filter the list holds the one open order, a blank separator row and a Total
        ' row; T3-2 is absent because 5 − 5 leaves nothing to issue.
        Assert.Equal({"T3B|T3-1|01/03/2026|10|4|6|F|30/04/2026", "|||||||", "||Total|10|4|6||"}, Rows(f.ListView1))
        ' The second list counts carpets received: 3 of the 10, leaving 7; its buyer and length
        ' cells are blank.
        Assert.Equal("|T3-1|01/03/2026|10|3|7||30/04/2026", Rows(f.ListView2)(0))
        ' The third list counts packed carpets: 2 of the 10, leaving 8.
        Assert.Equal("|T3-1|01/03/2026|10|2|8||30/04/2026", Rows(f.ListView3)(0))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PrintWritesTheIssueBalanceToExcel()
        Dim f = MainWindowWithOrders("T3B")
        Dim dir As String = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        ' The report files already present are recorded, so Except leaves only the file this click
        ' writes; Single fails if none or more than one appears.
        Dim before = Directory.GetFiles(dir, "allorderreportbybuyercode__*")
        Fire(f.Button16, "Click")
        Dim text As String = File.ReadAllText(Directory.GetFiles(dir, "allorderreportbybuyercode__*").Except(before).Single())
        Assert.Contains("All Order Report By Id", text)
        ' The export is read as text with tab-separated cells, so each expected row is rebuilt by
        ' joining its cells with tabs.
        Assert.Contains(String.Join(vbTab, "T3B", "T3-1", "01/03/2026", "10", "4", "6", "F", "30/04/2026"), text)
        Assert.Contains(String.Join(vbTab, "", "", "Total", "10", "4", "6"), text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DoubleClickShowsTheOrderLines()
        Dim f = MainWindowWithOrders("T3B")
        ' A row must be selected before the double-click, because that selection decides which
        ' order's lines the detail window shows.
        f.ListView1.Items(0).Selected = True
        Fire(f.ListView1, "DoubleClick")
        Dim d = Application.OpenForms.OfType(Of Allorderdetailreport).Single()
        Assert.Contains("Order No: T3-1", d.lblHead.Text)
        Assert.Contains("Delivery Date: 30/04/2026", d.lblHead.Text)
        ' Each line reads quality, design, colour, size, ordered, issued, received, packed, then
        ' ordered minus issued: 6 − 4 = 2 for D1 and 4 − 0 = 4 for D2.
        Assert.Equal({"Q1|D1|Red|5x8|6|4|3|2|2", "Q1|D2|Blue|4x6|4|0|0|0|4"}, Rows(d.ListView1))
        d.Close()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BackupWritesADumpOfTheDatabase()
        Dim f = MainWindowWithOrders("T3B")
        ' The dump name is built from today's date as d_M_yyyy plus the company name and year; any
        ' old file is deleted first so the read below sees only this backup.
        Dim dump As String = Path.Combine(Application.StartupPath, "DataBackup", "Backup_" & Format(Date.Today, "d_M_yyyy") & " - " & CompanyNam & " - " & CompanyYear & ".sql")
        File.Delete(dump)
        Fire(f.Button4, "Click")
        Dim text As String = File.ReadAllText(dump)
        Assert.Contains("CREATE TABLE `ordersheet`", text)
        Assert.Contains("'T3-1','01/03/2026','T3B'", text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Start()
        ' Both exit paths are checked, each on a fresh window.
        For Each item In {"Button1", "ExitToolStripMenuItem"}
            Dim f As New prntrec
            ' The window is shown because closing a shown modeless form disposes it, which is what
            ' IsDisposed then confirms.
            f.Show()
            Fire(Part(f, item), "Click")
            Assert.True(f.IsDisposed, item)
        Next
    End Sub

    ' Control, form it opens, and for DyeingIssueReceive / Map_Details2 the mode (rbutn / dbtnot) it opens in.
    Private ReadOnly Launches As String = "Button17 purchasematerial, Button18 MaterialSetting, Button19 Buyer, Button20 ordersheet,
        Button21 issueorderReport, Button22 DyeingIssueReceive 0, Button23 Issueorder2, Button24 Issuematerial2, Button25 Map_Details2 True,
        Button13 Map_Details2 False, Button10 OrderStatus, Button11 Find_Carpet_Info, Button12 Payment_summery, Button14 BarcodePrinter,
        Button7 finishingProcess, Maporder Map_Details, BuyerOrderPrintToolStripMenuItem printOrderSheet,
        IssueOrderPrintToolStripMenuItem Issuorder_Prnt, DyeingOrderPrintToolStripMenuItem frmDyingIssueReport,
        MaterialOrderPrintToolStripMenuItem purchase_mat_bill, MaterialPurchasePrintToolStripMenuItem purchase_mat_bill,
        LocalInvPrintToolStripMenuItem purchase_mat_bill, CarpetBazarPrintToolStripMenuItem frmProductionStatusReport,
        ProductionStatusToolStripMenuItem frmProductionStatusReport, CarpetBazarPrintToolStripMenuItem1 CarpetReceiptPrint,
        CarpetPurchaseBillToolStripMenuItem PurchaseBillForm, FinishingChallanPrintToolStripMenuItem finishing_print,
        InvoicePrintToolStripMenuItem Invice, SplitVendorOrderToolStripMenuItem Map_Details2 False,
        BuyersOrderSheetToolStripMenuItem ordersheet, VendorOrderSheetToolStripMenuItem Issueorder2,
        VendorOrderSheetToolStripMenuItem1 Issueorder2, ReceiveFromVendorToolStripMenuItem recieve,
        CreateBuyerToolStripMenuItem Buyer, CreateContractorToolStripMenuItem Contractor, CreateFinisherToolStripMenuItem Finisher,
        FinishingsTypeToolStripMenuItem Finishingtype0, ItemsToolStripMenuItem Creatematerial, ColorsToolStripMenuItem Edit_Color_Code,
        MaterialSettingsToolStripMenuItem MaterialSetting, CollectionsToolStripMenuItem createCollection,
        SizeSettingsToolStripMenuItem Sizesetting, MaterialStockToolStripMenuItem StatementOfMat,
        MaterialStockToolStripMenuItem1 StatementOfMat, MaterialStockToolStripMenuItem2 StatementOfMat,
        MaterialOrderToolStripMenuItem material_ordr_agnst_req, OrderMaterialPurchaseToolStripMenuItem1 material_ordr_agnst_req,
        MaterialPurchaseToolStripMenuItem purchasematerial, ReceivePurchaseOrderToolStripMenuItem purchasematerial,
        MaterialSettingToolStripMenuItem MaterialSetting, MaterialRequirementsToolStripMenuItem Mat_req_forPO,
        IssueMaterialToolStripMenuItem Issuematerial2, ReturnMaterialToolStripMenuItem DebitCreditMaterials,
        IssueToolStripMenuItem DyeingIssueReceive 0, ReceiveToolStripMenuItem DyeingIssueReceive 2, Dreport twistng_dyng_report,
        Dlegr Material_Purchase_and_Issue_Report, OrderToolStripMenuItem Map_Details, ReceiveToolStripMenuItem1 Map_Details,
        PurchaseCarpetToolStripMenuItem Purchasecarpet, SellCarpetToolStripMenuItem PakingList,
        IssueOrderToolStripMenuItem issueorderReport, IssueMaterialToolStripMenuItem1 Material_report,
        MaterialConsumptionToolStripMenuItem material_consumption, AllOrderToolStripMenuItem Allorder,
        FinishingToolStripMenuItem frmFinishingOrder, PersonsReportToolStripMenuItem MiscPayments,
        CarpetPurchaseToolStripMenuItem StockSummery, ReceiveToolStripMenuItem2 Bazar_Regester,
        CompleteOrderToolStripMenuItem Order_Tally"

    <Fact>
    Public Sub EveryMenuItemAndButtonOpensItsForm()
        Start()
        Dim main As New prntrec
        Dim wrong As New List(Of String)
        ' Each comma-separated entry is a control name followed by the expected form type and, for
        ' two forms, the mode that form opens in.
        For Each entry As String In Launches.Split(","c)
            ' Trim drops the line breaks and indentation that the multi-line literal carries
            ' before each entry.
            Dim words() As String = entry.Trim().Split(" "c)
            Dim opened As Form = Nothing
            ' Modal windows arrive at onDialog: the first one from the application assembly is
            ' recorded, and every dialog, message boxes included, is closed so the click returns.
            Run(Sub() Fire(Part(main, words(0)), "Click"), onDialog:=
                Sub(d)
                    If d.GetType().Assembly Is GetType(prntrec).Assembly AndAlso opened Is Nothing Then opened = d
                    d.Close()
                End Sub)
            ' A modeless window never reaches onDialog, so it is found among the open forms from
            ' the application assembly, skipping the main window.
            If opened Is Nothing Then opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Assembly Is GetType(prntrec).Assembly AndAlso Not TypeOf x Is prntrec)
            Dim seen As String = If(opened Is Nothing, "nothing", opened.GetType().Name)
            ' The global mode is appended so, for example, "DyeingIssueReceive 0" can be compared
            ' with the expected words.
            If TypeOf opened Is DyeingIssueReceive Then seen &= " " & rbutn
            If TypeOf opened Is Map_Details2 Then seen &= " " & dbtnot
            ' Mismatches are collected rather than asserted at once, so one run reports every
            ' wrong entry.
            If seen <> String.Join(" ", words.Skip(1)) Then wrong.Add(words(0) & " opened " & seen)
            ' The opened window is closed before the next entry, otherwise the open-forms search
            ' above could pick up a leftover window.
            If opened IsNot Nothing AndAlso Not opened.IsDisposed Then Run(Sub() opened.Close())
        Next
        Assert.Empty(wrong)
        main.Dispose()
    End Sub

    ' Answers an InputBox: types the text and presses OK.
    Private Function Answer(text As String) As Action(Of Form)
        Return Sub(d)
                   ' The input box is expected to hold exactly one text box; Single throws if it
                   ' holds none or several.
                   d.Controls.OfType(Of TextBox).Single().Text = text
                   CType(d.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ConfigurationReconnectsToTheServerGiven()
        Dim f = MainWindowWithOrders("T3B")
        ' The list is emptied so that the later row check proves the reconnect reloaded it.
        f.ListView1.Items.Clear()
        Run(Sub() Fire(f.Button3, "Click"), onDialog:=Answer("127.0.0.1"))
        Assert.Equal("127.0.0.1|Open", con.DataSource & "|" & con.State.ToString())
        Assert.Contains("T3B|T3-1|01/03/2026|10|4|6|F|30/04/2026", Rows(f.ListView1))
        ' The test reconnects to the default database so later tests are unaffected by the changed
        ' server.
        ConnectToDatabase2()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CompanyOptionSwitchesToTheCompanysOwnDatabase()
        Start()
        Sql("delete from mysql.company where name='T20 Branch'")
        Sql("insert into mysql.company (name, address, year) values ('T20 Branch', 'Mill Road', '2030-31')")
        ' A company's own database is named carpet_ followed by its id in mysql.company.
        Dim db As String = "carpet_" & Sql("select id from mysql.company where name='T20 Branch'").Rows(0)(0)
        Sql("create database " & db)
        For Each t In {"ordersheet", "sheetdetails", "finishedstock"}
            ' "create table … like" copies the structure of the main carpet tables, giving the new
            ' database empty tables of the same shape.
            Sql("create table " & db & "." & t & " like carpet." & t)
        Next
        Sql("insert into " & db & ".ordersheet (osno, dat, buyercode, totqnty, issueqnty, len, dd) values ('T20-1','01/03/2026','T20B',8,2,'F','30/04/2026')")
        ConnectToDatabase2()
        Dim main = My.Forms.prntrec ' the window whose header SetCompanyName writes
        Try
            Run(Sub() Fire(main.CompanyOptionsToolStripMenuItem, "Click"), onDialog:=Answer("T20 Branch"))
            ' The inserted company sets no isdefault, so the value after switching is expected to
            ' be N, and the id must match the new database's suffix.
            Assert.Equal("N " & db, isdefault & " carpet_" & CompanyID)
            Assert.Equal("T20 Branch|Mill Road|2030-31", main.lblCompanyName.Text & "|" & main.lblCompanyAddress.Text & "|" & main.lblyear.Text)
            ' The balance 6 is 8 ordered minus 2 issued, read from the branch database and not
            ' from carpet.
            Assert.Equal("T20B|T20-1|01/03/2026|8|2|6|F|30/04/2026", Rows(main.ListView1)(0))
        Finally
            ' Cleanup runs even when an assertion fails, so the database and company row never
            ' outlive the test and the default connection is restored.
            Sql("drop database " & db)
            Sql("delete from mysql.company where name='T20 Branch'")
            ConnectToDatabase2()
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DataEntryOpensTheCostingSheet()
        Start()
        Dim main As New prntrec
        Dim costing As Form = Nothing
        Run(Sub() Fire(main.Button6, "Click"), onDialog:=
            Sub(d)
                ' The data entry dialog's Button2 opens a further dialog, which is recorded and
                ' closed in a nested Run before the data entry dialog itself is closed.
                If TypeOf d Is dataentry Then Run(Sub() Fire(DirectCast(d, dataentry).Button2, "Click"), onDialog:=Sub(c)
                                                                                                        costing = c
                                                                                                        c.Close()
                                                                                                    End Sub)
                d.Close()
            End Sub)
        Assert.IsType(Of Ind_Orderdetail)(costing)
        main.Dispose()
    End Sub
End Class
