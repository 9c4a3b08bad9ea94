''' <summary>Material settings, material orders against requirements, material purchase and bills.</summary>
Public Class MaterialPurchaseTests
    Public Sub New()
        Start()
    End Sub

    ' A material T9CAT / T9WOOL with stock 100, lot L1 with 100.
    Private Sub Material()
        ' Both tables are cleared for T9CAT before inserting. Repeated runs therefore start from
        ' stock 100 in materials and 100 in lot L1 of materials2, the figures every Stock()
        ' assertion counts from.
        Sql("delete from materials where material='T9CAT'")
        Sql("delete from materials2 where material='T9CAT'")
        Sql("insert into materials values ('T9CAT','T9WOOL',100,'Kg.','T9W','5','2','5101','5')")
        Sql("insert into materials2 (material,submaterial,lotno,quantity) values ('T9CAT','T9WOOL','L1',100)")
    End Sub

    ' The rows of a query, cells joined by " " and rows by "|".
    Private Function Lines(query As String, ParamArray values() As Object) As String
        ' Each cell value is turned to text by String.Join, so a DBNull cell gives an empty word
        ' and a query with no rows gives an empty string. The values are passed on to Sql as its
        ' parameters.
        Return String.Join("|", Sql(query, values).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    Private Function Stock() As String
        ' Reads row 0 of each query, so Material() must have run first. The result is the
        ' material's stock and lot L1's stock joined by |, e.g. 100|100 before any change.
        Return Sql("select quantity from materials where material='T9CAT'").Rows(0)(0) & "|" &
               Sql("select quantity from materials2 where material='T9CAT' and lotno='L1'").Rows(0)(0)
    End Function

    <Fact>
    Public Sub EditPurchaseBillCorrectsLineAndStock()
        Material()
        Sql("delete from purchasematerial where chno='99901'")
        ' The bill line goes straight into the table, which does not touch stock. Only the form's
        ' update and delete below change the 100 units set by Material().
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,chno,lotno,vat) values ('01/04/2026','T9SUP','T9CAT','T9WOOL',10,5,'99901','L1',0)")
        ' purchno names bill 99901 before the edit form is created. The last assertion checks that
        ' it is emptied again once the form closes.
        purchno = "99901"
        Dim f As New Editpurchasematerials
        f.Show()
        f.ListView1.Items(0).Selected = True
        f.txtqnty.Text = "12.5"
        f.txtgst.Text = "10"
        Run(Sub() Fire(f.btnupdate, "Click"))
        ' 12.5 at rate 5 is 62.5, and 10 percent GST on it gives the expected total 68.75.
        Assert.Equal("12.5 68.75", Lines("select quantity, total from purchasematerial where chno='99901'"))
        ' Stock moves by the difference only: 100 + (12.5 - 10) = 102.5, in both the material row
        ' and lot L1.
        Assert.Equal("102.5|102.5", Stock())
        f.ListView1.Items(0).Selected = True
        ' Deleting the line takes its current 12.5 back out of stock: 102.5 - 12.5 = 90.
        Run(Sub() Fire(f.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal("", Lines("select * from purchasematerial where chno='99901'"))
        Assert.Equal("90|90", Stock())
        f.Close()
        Assert.Equal("", purchno)
    End Sub

    ' Quality T9Q, design T9D, colour T9C in the masters.
    Private Sub Masters()
        ' Removes every quality, design and colour starting with T9, including T9D2 left by other
        ' tests, so the inserts below start from a known master list.
        For Each t In {"quality", "design", "color"}
            Sql("delete from " & t & " where " & t & " like 'T9%'")
        Next
        Sql("insert into quality values ('T9Q')")
        Sql("insert into design values ('T9D')")
        Sql("insert into color values ('T9C')")
    End Sub

    <Fact>
    Public Sub MaterialSettingSavesNewRowsOnlyAndPrints()
        Material()
        Masters()
        Sql("delete from materialsetting2 where quality='T9Q'")
        ' The form is opened through the prntrec menu item, so the default My.Forms instance read
        ' next is the one that menu showed.
        Fire(My.Forms.prntrec.MaterialSettingToolStripMenuItem, "Click")
        Dim f = My.Forms.MaterialSetting
        Dim pick = Sub(m As String, q As String)
                       f.txtqlty.SelectedItem = "T9Q" : f.txtdsgn.SelectedItem = "T9D"
                       ' Setting the index to -1 first makes the SelectedItem assignment a real
                       ' change even when T9C is already selected. The colour's selection handling
                       ' therefore runs on every pick.
                       f.txtcolor.SelectedIndex = -1 : f.txtcolor.SelectedItem = "T9C"
                       f.cmbitem.Text = "T9CAT" : f.cmbsubmat.Text = m : f.txtwoolqnty.Text = q
                       Fire(f.btnadd, "Click")
                       ' Each pick adds one line and saves it. The second save must store only the
                       ' new T9SILK row and not repeat T9WOOL, since the query below expects
                       ' exactly two rows.
                       Run(Sub() Fire(f.btnsave, "Click"), DialogResult.Yes)
                   End Sub
        pick("T9WOOL", "0.25")
        pick("T9SILK", "0.05")
        Assert.Equal("T9SILK 0.05|T9WOOL 0.25", Lines("select submaterial, quantity from materialsetting2 where quality='T9Q' and design='T9D' and color='T9C' order by submaterial"))
        ' Reports written earlier are excluded by taking only files written from one second before
        ' the click. Single fails if no file or more than one file matches.
        Dim before = Now.AddSeconds(-1)
        Fire(f.Button2, "Click")
        Dim book = IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "Common Files", "XL_report"), "Invoice_mat_Seting_*").
            Where(Function(x) IO.File.GetLastWriteTime(x) >= before).Single()
        Dim text = IO.File.ReadAllText(book)
        Assert.Contains("Color :T9C", text)
        ' The report is read as tab-separated text, so one line holds material, submaterial and
        ' quantity with tabs between them.
        Assert.Contains("T9CAT" & vbTab & "T9WOOL" & vbTab & "0.25", text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MaterialSettingSavesNoSavedRowOfTheNextDesign()
        Material()
        Masters()
        Sql("insert into design values ('T9D2')")
        Sql("delete from materialsetting2 where quality='T9Q'")
        ' This saved row under design T9D2 and colour T9C2 must come through the save below
        ' unchanged.
        Sql("insert into materialsetting2 (quality,design,color,material,submaterial,quantity) values ('T9Q','T9D2','T9C2','T9CAT','T9WOOL',0.7)")
        Dim f As New MaterialSetting
        f.Show()
        ' the colour stays when the next design is picked; the list then shows that design's saved rows
        f.txtqlty.SelectedItem = "T9Q" : f.txtdsgn.SelectedItem = "T9D" : f.txtcolor.SelectedItem = "T9C"
        ' Switching to T9D2 keeps colour T9C while the list fills with T9D2's saved T9C2 row. The
        ' save must not write that loaded row again under T9C, so only the new T9SILK line is
        ' stored with T9C.
        f.txtdsgn.SelectedItem = "T9D2"
        f.cmbitem.Text = "T9CAT" : f.cmbsubmat.Text = "T9SILK" : f.txtwoolqnty.Text = "0.3"
        Fire(f.btnadd, "Click")
        Run(Sub() Fire(f.btnsave, "Click"), DialogResult.Yes)
        f.Close()
        Assert.Equal("T9C T9SILK 0.3|T9C2 T9WOOL 0.7", Lines("select color, submaterial, quantity from materialsetting2 where quality='T9Q' order by color"))
    End Sub

    ' IPO T9IPO: 4 pieces of T9Q/T9D/T9C 200x300 (6 sq.m each), set (as MaterialSetting saves it)
    ' to use 0.5 a sq.m of T9CAT / T9WOOL; supplier T9SUP; no orders or purchases.
    Private Sub OrderSheet()
        ' Starts from Material(), so stock is 100 again. Orders and purchases of T9IPO and T9SUP
        ' are deleted so the requirement lists start with nothing ordered or received.
        Material()
        Sql("delete from ordersheet where osno='T9IPO'")
        Sql("insert into ordersheet (osno, auth) values ('T9IPO','1')")
        Sql("delete from sheetdetails where osno='T9IPO'")
        ' Size 200x300 is 6 sq.m, so 4 pieces at 0.5 a sq.m need 4 × 6 × 0.5 = 12 of T9WOOL, the
        ' 12.000 the order tests expect.
        Sql("insert into sheetdetails (osno,tno,quality,design,color,siz,maxissuebale,quantity) values ('T9IPO',1,'T9Q','T9D','T9C','200x300','M',4)")
        Sql("delete from materialsetting2 where quality='T9Q'")
        Sql("insert into materialsetting2 (quality,design,color,material,submaterial,quantity) values ('T9Q','T9D','T9C','T9CAT','T9WOOL',0.5)")
        Sql("delete from contractor where cid='T9SUP'")
        ' The supplier's officeph value UP 09 is what the placed order stores in remarks1 and the
        ' gate pass shows at the end of its dat column.
        Sql("insert into contractor (cid,nam,street,type,officeph,pin) values ('T9SUP','Test Yarns','Mill Lane','Yarn Supplier','UP 09','201301')")
        Sql("delete from placematorder where osno='T9IPO'")
        Sql("delete from purchasematerial where name='T9SUP'")
    End Sub

    ' Places an order of qnty at rate 250 for the picked requirement row; returns its slip number.
    Private Function PlaceOrder(f As material_ordr_agnst_req, qnty As String) As String
        ' ListView2 must already list the requirement, since its item 0 is selected. The challan
        ' number is read after the add and before the save; the saved lines carry it as their slip
        ' number.
        f.txtid.SelectedItem = "T9SUP"
        f.cmbodno.Text = "T9IPO"
        f.ListView2.Items(0).Selected = True
        f.txtrefno.Text = "MR1"
        f.txtqnty.Text = qnty
        f.txtrate.Text = "250"
        Run(Sub() Fire(f.btnadd, "Click"))
        Dim slip = f.txtchallan.Text
        Run(Sub() Fire(f.btnsave, "Click"))
        Return slip
    End Function

    Private Function Row(v As ListView, i As Integer) As String
        ' Joins the item text and all its sub-items with spaces. An empty last sub-item leaves a
        ' trailing space, as in the expected "12.000 T9CAT T9WOOL 0 ".
        Return String.Join(" ", v.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
    End Function

    ' The rows the report viewer shows.
    Private Function Shown(v As Microsoft.Reporting.WinForms.ReportViewer, col As String) As String
        ' The viewer's first child control is read as a DataGridView. A cell whose Value is
        ' Nothing joins as empty, which gives the trailing | in expectations such as
        ' 52.50|224.00|.
        Dim grid = CType(v.Controls(0), DataGridView)
        Return String.Join("|", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(col).Value))
    End Function

    <Fact>
    Public Sub MaterialOrderPlacedAgainstRequirementAndPrinted()
        OrderSheet()
        Fire(My.Forms.prntrec.MaterialOrderToolStripMenuItem, "Click")
        Dim f = My.Forms.material_ordr_agnst_req
        f.cmbodno.Text = "T9IPO"
        ' Enter in the order-number box loads the requirement: 12.000 needed and 0 ordered so far.
        Fire(f.cmbodno, "KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("12.000 T9CAT T9WOOL 0 ", Row(f.ListView2, 0))
        Dim slip = PlaceOrder(f, "12.000")
        ' qunatity and categery are the table's own column names. The order stores 12 at rate 250
        ' in category T9CAT, the code T9W in submaterial, and the supplier's UP 09 in remarks1.
        Assert.Equal("T9SUP T9IPO T9WOOL T9W 12 250 T9CAT UP 09", Lines("select id, osno, material, submaterial, qunatity, rate, categery, remarks1 from placematorder where slipno=@p0", slip))
        Fire(f.cmbodno, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' After the save, the reloaded row leaves 0.000 still to order with 12 ordered.
        Assert.Equal("0.000 T9CAT T9WOOL 12", Row(f.ListView2, 0))
        f.Close()
        Dim g As New Gatepass
        g.Show()
        g.cmbbil.Text = slip
        Fire(g.Button2, "Click")
        Assert.Equal("T9WOOL    T9W  |", Shown(g.ReportViewer4, "Cno").Split("|"c)(0) & "|")
        ' 12 × 250 = 3000.00, the first Siz value on the gate pass.
        Assert.Equal("3000.00", Shown(g.ReportViewer4, "Siz").Split("|"c)(0))
        Assert.EndsWith("UP 09", Shown(g.ReportViewer4, "dat").Split("|"c)(0))
        g.Close()
    End Sub
    <Fact>
    Public Sub RequirementRowsKeepTheirOwnCategory()
        OrderSheet()
        ' Both saved setting rows get category T9CW. A second colour T9C2 with one piece then gets
        ' a T9WOOL row and a T9JUTE row, each with its own category.
        Sql("update materialsetting2 set categery='T9CW' where quality='T9Q'")
        Sql("insert into sheetdetails (osno,tno,quality,design,color,siz,maxissuebale,quantity) values ('T9IPO',2,'T9Q','T9D','T9C2','200x300','M',1)")
        Sql("insert into materialsetting2 (quality,design,color,material,submaterial,quantity,categery) values ('T9Q','T9D','T9C2','T9CAT','T9WOOL',0.5,'T9CW'), ('T9Q','T9D','T9C2','T9CAT','T9JUTE',0.5,'T9CJ')")
        Dim f As New material_ordr_agnst_req
        f.Show()
        f.cmbodno.Text = "T9IPO"
        Fire(f.cmbodno, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' T9WOOL is 4 × 6 × 0.5 + 1 × 6 × 0.5 = 15.000, taken over both colours; T9JUTE is 1 × 6 ×
        ' 0.5 = 3.000. Each row shows the category of its own setting, T9CW or T9CJ.
        Assert.Equal("15.000 T9CAT T9WOOL 0 T9CW|3.000 T9CAT T9JUTE 0 T9CJ", Row(f.ListView2, 0) & "|" & Row(f.ListView2, 1))
        f.Close()
    End Sub
    <Fact>
    Public Sub OrderLinesKeepTheirOwnUnitAndRefNo()
        OrderSheet()
        Dim f As New material_ordr_agnst_req
        f.Show()
        f.txtid.SelectedItem = "T9SUP"
        f.cmbodno.Text = "T9IPO"
        f.cmbcatgry.SelectedItem = "T9CAT"
        ' Adds three lines of the same material that differ only in unit and reference number.
        For Each u In {"Pcs", "Kgs", "Ltr"}
            f.cmbmaterial.SelectedItem = "T9WOOL"
            f.cmbtype.Text = u
            f.txtrefno.Text = "MR" & u
            f.txtqnty.Text = "1"
            Run(Sub() Fire(f.btnadd, "Click"))
        Next
        ' The third (Ltr) line is removed before saving, so the slip must hold only the Pcs and
        ' Kgs lines, each with its own unit and refno.
        f.listview1.Items(2).Selected = True
        Fire(f.btnremove, "Click")
        Dim slip = f.txtchallan.Text
        Run(Sub() Fire(f.btnsave, "Click"))
        Assert.Equal("T9WOOL T9W Pcs MRPcs|T9WOOL T9W Kgs MRKgs", Lines("select material, submaterial, type, refno from placematorder where slipno=@p0", slip))
        f.Close()
    End Sub

    ' Order 901 of 12 T9WOOL (code T9W, category T9CAT) at 250 from T9SUP against T9IPO.
    Private Sub PlacedOrder()
        OrderSheet()
        Sql("delete from placematorder where slipno=901")
        ' The order row puts T9WOOL in material and T9W in submaterial, the layout the order form
        ' saves, so the purchase form can match the line to material T9CAT / T9WOOL.
        Sql("insert into placematorder (odate,slipno,id,osno,material,submaterial,qunatity,type,categery,rate) values ('01/04/2026',901,'T9SUP','T9IPO','T9WOOL','T9W',12,'Kg.','T9CAT','250')")
    End Sub

    <Fact>
    Public Sub PurchaseReceivedAgainstOrderAddsStock()
        PlacedOrder()
        Fire(My.Forms.prntrec.MaterialPurchaseToolStripMenuItem, "Click")
        Dim f = My.Forms.purchasematerial
        f.txtid.SelectedItem = "T9SUP"
        ' Choosing the supplier fills cmbOrdno with that supplier's order slips, which must
        ' include 901.
        Assert.Contains("901", f.cmbOrdno.Items.Cast(Of String))
        f.cmbosno.Text = "T9IPO"
        Fire(f.cmbosno, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' The order line shows 12.000 ordered and 0.000 received so far against slip 901.
        Assert.Equal("12.000 0.000 T9CAT T9WOOL 901 T9SUP T9IPO", Row(f.ListView2, 0))
        f.ListView2.Items(0).Selected = True
        ' Selecting the order line fills the material, quantity and rate from the order, and the
        ' GST box shows 5.
        Assert.Equal("T9CAT T9WOOL 12.000 250 5", String.Join(" ", f.cmbmaterial.Text, f.cmbsubmat.Text, f.txtqnty.Text, f.txtrate.Text, f.txtgst.Text))
        f.txtqnty.Text = "10.5"
        f.cmblot.Text = "L1"
        f.txtinvno.Text = "INV9"
        f.txtchallan.Text = "99906"
        Run(Sub() Fire(f.btnadd, "Click"))
        Run(Sub() Fire(f.btnsave, "Click"))
        ' 10.5 × 250 = 2625, and 5 percent GST gives 2756.25. The line stores the order sheet
        ' T9IPO as orderno, not slip 901.
        Assert.Equal("T9SUP INV9 T9CAT T9WOOL 10.5 250 2756.25 5 L1 T9IPO", Lines("select name, invoice, material, submaterial, quantity, rate, total, vat, lotno, orderno from purchasematerial where chno='99906'"))
        ' 100 + 10.5 = 110.5 in both the material row and lot L1.
        Assert.Equal("110.5|110.5", Stock())
        Fire(f.cmbosno, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' Reloading shows 10.500 received against the 12.000 ordered.
        Assert.Equal("12.000 10.500 T9CAT T9WOOL 901 T9SUP T9IPO", Row(f.ListView2, 0))
        Fire(f.ListView2, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        f.TextBox1.Text = "111"
        Fire(f.TextBox1, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' After the double-click and Enter in TextBox1, ListView2 must include a row reading T9CAT
        ' T9WOOL with the current stock of 110.5.
        Assert.Contains("T9CAT T9WOOL 110.5", Enumerable.Range(0, f.ListView2.Items.Count).Select(Function(i) Row(f.ListView2, i)))
        f.Close()
    End Sub
    <Fact>
    Public Sub LineTypedInLeavesUnpickedOrderLinesListed()
        PlacedOrder()
        Dim f As New purchasematerial
        f.Show()
        f.txtid.SelectedItem = "T9SUP"
        f.cmbosno.Text = "T9IPO"
        Fire(f.cmbosno, "KeyDown", New KeyEventArgs(Keys.Enter))
        f.cmbmaterial.Text = "T9CAT"
        f.cmbsubmat.SelectedItem = "T9WOOL"
        f.txtqnty.Text = "2"
        f.txtinvno.Text = "INV9"
        f.txtchallan.Text = "99907"
        ' This line is typed in by hand, not picked from ListView2. It goes into listview1, but
        ' order 901 must still show 0.000 received.
        Run(Sub() Fire(f.btnadd, "Click"))
        Assert.Equal(1, f.listview1.Items.Count)
        Assert.Equal("12.000 0.000 T9CAT T9WOOL 901 T9SUP T9IPO", Row(f.ListView2, 0))
        f.Close()
    End Sub
    <Fact>
    Public Sub OpeningStockEntrySavedAsOpeningStock()
        Material()
        Sql("delete from purchasematerial where name='OPENING STOCK' and material='T9CAT'")
        Fire(My.Forms.prntrec.MaterialPurchaseToolStripMenuItem, "Click")
        Dim f = My.Forms.purchasematerial
        ' With the opening-stock box checked, no supplier, order or challan is chosen, and the
        ' saved row is named OPENING STOCK.
        f.Chkopnstk.Checked = True
        f.cmbmaterial.Text = "T9CAT"
        f.cmbsubmat.SelectedItem = "T9WOOL"
        f.cmblot.Text = "L1"
        f.txtqnty.Text = "20"
        f.txtinvno.Text = "OPN"
        Run(Sub() Fire(f.btnadd, "Click"))
        Run(Sub() Fire(f.btnsave, "Click"))
        ' The row is saved with the date, chno 0 and orderno OPN STK that the assertion lists, and
        ' quantity 20.
        Assert.Equal("01/04/2023 0 OPN STK 20", Lines("select dat, chno, orderno, quantity from purchasematerial where name='OPENING STOCK' and material='T9CAT'"))
        ' 100 + 20 = 120 in both the material row and lot L1.
        Assert.Equal("120|120", Stock())
        f.Close()
        ' The opening row is removed again so other runs do not find it. Stock stays raised until
        ' Material() resets it.
        Sql("delete from purchasematerial where name='OPENING STOCK' and material='T9CAT'")
    End Sub
    <Fact>
    Public Sub MaterialBillsShownInViewer()
        Sql("delete from contractor where cid in ('T9SUP','T9WV')")
        Sql("insert into contractor (cid,nam,street,type,aliasname) values ('T9SUP','Test Yarns','Mill Lane','Yarn Supplier','TY'), ('T9WV','Test Weaver','Loom Street','','TW')")
        Sql("delete from purchasematerial where chno='99902'")
        ' Two lines on bill 99902: 10 × 5 = 50 with 5 percent tax gives 52.50, and 2 × 100 = 200
        ' with 12 percent gives 224.00.
        Sql("insert into purchasematerial (dat,invoice,name,material,submaterial,quantity,rate,chno,vat) values ('01/04/2026','INV9','T9SUP','T9CAT','T9WOOL',10,5,'99902',5), ('01/04/2026','INV9','T9SUP','T9CAT','T9SILK',2,100,'99902',12)")
        Sql("delete from issuedmaterial where challan='99911'")
        ' Issue challan 99911 is 3 units at rate 10, shown as 30.00.
        Sql("insert into issuedmaterial (id,osno,slipno,challan,dat,material,submaterial,quantity,remarks,rat,sno) values ('T9WV','T9IPO','5','99911','01/04/2026','T9CAT','T9WOOL',3,'S1','10',0)")
        Sql("delete from recieved where challan='99921'")
        Sql("insert into recieved (id,osno,baleno,tno,challan,quantity,penalty,weight,recievedsiz,recdate,len) values ('T9WV','T9IPO','B1','1','99921',2,10,5,'200x300','01/04/2026','M')")
        Sql("delete from sheetdetails where osno='T9IPO'")
        Sql("insert into sheetdetails (osno,tno,quality,design,color) values ('T9IPO',1,'T9Q','T9D','T9C')")
        Sql("delete from isumasterrate where id='T9WV'")
        ' The expected receipt amount 1200 agrees with 2 pieces × 6 sq.m × weaving rate 100. The
        ' 1190.00 agrees with 1200 less the penalty of 10.
        Sql("insert into isumasterrate (id,osno,qlty,design,weavingrate) values ('T9WV','T9IPO','T9Q','T9D','100')")
        Fire(My.Forms.prntrec.MaterialPurchasePrintToolStripMenuItem, "Click")
        Dim f = My.Forms.purchase_mat_bill
        f.cmbbil.Text = "99902"
        Fire(f.Button2, "Click")
        Assert.Equal("52.50|224.00|", Shown(f.ReportViewer4, "Siz"))
        Assert.EndsWith("276.00", Shown(f.ReportViewer4, "amount"))
        ' RadioButton2 switches the bill to issue challans. CheckBox1 below switches it to
        ' receipts, which are shown in ReportViewer3.
        f.RadioButton2.Checked = True
        f.cmbbil.Text = "99911"
        Fire(f.Button2, "Click")
        Assert.Equal("30.00|", Shown(f.ReportViewer4, "Siz"))
        f.CheckBox1.Checked = True
        f.cmbbil.Text = "99921"
        Fire(f.Button2, "Click")
        Assert.Equal("1200|", Shown(f.ReportViewer3, "amount"))
        Assert.EndsWith("1190.00", Shown(f.ReportViewer3, "ad"))
        f.Close()
        ' The issue and receipt rows are removed so the challan numbers are free for other tests.
        Sql("delete from issuedmaterial where challan='99911'")
        Sql("delete from recieved where challan='99921'")
    End Sub
    <Fact>
    Public Sub PurchaseRegisterListsSupplierLinesInRange()
        ' Today's date keeps these rows inside the report's default range, while the 2020 row must
        ' be left out.
        Dim today = Format(Now, "dd/MM/yyyy")
        Sql("delete from purchasematerial where name='T9SUP'")
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,total,chno) values (@p0,'T9SUP','T9CAT','T9WOOL',10,5,50,'99903'), ('01/04/2020','T9SUP','T9CAT','T9WOOL',7,5,35,'99904'), (@p0,'T9SUP','T9CAT','T9SILK',2,100,200,'99903')", today)
        Dim f As New PurchaseMaterialReport
        f.Show()
        f.cmbnm.Text = "T9SUP"
        Fire(f.btnshow, "Click")
        Assert.Equal(today & " 99903 T9SUP T9CAT T9WOOL 10 5 0 50", Row(f.ListView1, 0))
        ' Row 2 totals the two lines in range: 10 + 2 = 12.000 in quantity and 50 + 200 = 250.00
        ' in amount.
        Assert.Equal("TOTAL     12.000   250.00", Row(f.ListView1, 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub MaterialMastersAddAndCorrect()
        Material()
        Masters()
        Dim m As New Editcreatematerial
        m.Show()
        ' The T9CAT item is found by its text, not by a fixed index, because other materials share
        ' the list.
        Dim i = m.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T9CAT").Index
        m.ListView1.Items(i).Selected = True
        m.txtPrate.Text = "6"
        Run(Sub() Fire(m.btnupdate, "Click"), DialogResult.Yes)
        ' Only the purchase rate changes to 6; the stock of 100 is kept.
        Assert.Equal("T9CAT T9WOOL 100 6", Lines("select material, submaterial, quantity, purrate from materials where material='T9CAT'"))
        i = m.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "T9CAT").Index
        m.ListView1.Items(i).Selected = True
        Run(Sub() Fire(m.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal("", Lines("select * from materials where material='T9CAT'"))
        m.Close()
        Dim q As New Edit_Quality_Dsgn
        q.Show()
        q.cmbtype.SelectedItem = "Design"
        q.txtvalue.Text = "T9D2"
        Fire(q.btnadd, "Click")
        Assert.Equal("T9D2", Lines("select design from design where design='T9D2'"))
        q.Close()
        Sql("delete from materialsetting2 where quality='T9Q'")
        Sql("insert into materialsetting2 (quality,design,color,material,submaterial,quantity) values ('T9Q','T9D','T9C','T9CAT','T9WOOL',0.5), ('T9Q','T9D','T9C','T9CAT','T9SILK',0.1)")
        Dim s As New Editmaterialsetting
        s.Show()
        s.txtqlty.SelectedItem = "T9Q" : s.txtdsgn.SelectedItem = "T9D" : s.txtcolor.SelectedItem = "T9C"
        ' Item 1 is the T9WOOL row. After its quantity becomes 0.3 and item 0 is deleted, only
        ' T9WOOL 0.3 remains.
        s.ListView1.Items(1).Selected = True
        s.txtqnty.Text = "0.3"
        Run(Sub() Fire(s.btnupdate, "Click"))
        s.ListView1.Items(0).Selected = True
        Run(Sub() Fire(s.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal("T9WOOL 0.3", Lines("select submaterial, quantity from materialsetting2 where quality='T9Q'"))
        s.Close()
    End Sub

    <Fact>
    Public Sub MaterialOrderEditedAndComparedWithPurchases()
        PlacedOrder()
        ' The purchase of 5 is linked through orderno T9IPO, the value the purchase form stores,
        ' not through slip 901.
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,orderno,chno) values ('02/04/2026','T9SUP','T9CAT','T9WOOL',5,'T9IPO','99905')")
        Dim r As New MATERIAL_ODR_PUR_REPRT
        r.Show()
        r.cmbslip.Text = "901"
        Fire(r.btnshow, "Click")
        ' 12 ordered less 5 purchased leaves a balance of 7.000.
        Assert.Equal("901 01/04/2026 T9SUP T9IPO T9CAT T9WOOL 12.000 5.000 7.000", Row(r.ListView1, 0))
        r.Close()
        Dim e As New editMaterialOrder
        e.Show()
        e.cmbslip.SelectedItem = "901"
        e.ListView1.Items(0).Selected = True
        e.txtqnty.Text = "15"
        Run(Sub() Fire(e.btnupdate, "Click"))
        ' The update rewrites the quantity of slip 901 from 12 to 15.
        Assert.Equal("15", Lines("select qunatity from placematorder where slipno=901"))
        e.ListView1.Items(0).Selected = True
        Run(Sub() Fire(e.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal("", Lines("select * from placematorder where slipno=901"))
        e.Close()
    End Sub
End Class
