Imports System.Drawing

''' <summary>Masters: buyers, contractors, finishers, materials, sizes, finishing types and rates, colours, collections.</summary>
Public Class MastersTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. Said is emptied
    ''' so that the Contains checks on message text only see messages raised by the current test.
    ''' </summary>
    Public Sub New()
        Start()
        Said.Clear()
    End Sub

    ''' <summary>
    ''' Flattens each row into one string, with the item text and its subitems joined by "|" in
    ''' column order. For example, a row showing Q1, D1, 12.50 and 5x8 becomes "Q1|D1|12.50|5x8", so
    ''' whole rows can be compared against string arrays.
    ''' </summary>
    Private Shared Function Cells(lv As ListView) As List(Of String)
        Return lv.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    Private Shared Function Col(query As String, ParamArray values() As Object) As List(Of String)
        Return Sql(query, values).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    ''' <summary>
    ''' Selects the first item whose main text matches. First throws when nothing matches, so a row
    ''' that is missing from the list fails the test at the pick.
    ''' </summary>
    Private Shared Sub Pick(lv As ListView, text As String)
        lv.Items.Cast(Of ListViewItem).First(Function(x) x.Text = text).Selected = True
    End Sub

    ''' <summary>
    ''' Runs the step that opens one of the program's dialogs; once it shows, runs the script on it
    ''' (message boxes it raises are answered Yes) and closes it.
    ''' </summary>
    Private Shared Sub OnDialog(open As Action, script As Action(Of Form))
        ' An exception from the script is raised inside a queued callback, so it cannot reach the
        ' caller directly. It is parked here and rethrown after Run returns. started makes sure
        ' that only the first new dialog gets the script.
        Dim failed As Exception = Nothing, started = False
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Run(open, DialogResult.Yes, Sub(d)
                                        ' Forms that do not come from the program's assembly, such
                                        ' as message boxes, are answered Yes. Setting DialogResult
                                        ' on a modal form ends its modal loop, so the step can
                                        ' carry on.
                                        If d.GetType().Assembly IsNot GetType(Buyer).Assembly Then d.DialogResult = DialogResult.Yes : Return
                                        ' Forms that were already open, and any further dialog
                                        ' opened while the script runs, are skipped here. A nested
                                        ' OnDialog inside the script handles those instead.
                                        If started OrElse before.Contains(d) Then Return ' dialogs of the script or of an outer step
                                        started = True
                                        ' The script is queued on the dialog's message loop, so it
                                        ' runs once the dialog is up and its loading code has
                                        ' finished, rather than inside this callback.
                                        d.BeginInvoke(New Action(Sub()
                                                                     Try
                                                                         script(d)
                                                                     Catch ex As Exception
                                                                         ' The exception is caught so that d.Close below
                                                                         ' still runs. Without the close, the step that
                                                                         ' opened the dialog would never return.
                                                                         failed = ex
                                                                     End Try
                                                                     ' Closing the dialog ends its modal loop, which lets
                                                                     ' the open step finish.
                                                                     d.Close()
                                                                 End Sub))
                                    End Sub)
        ' Rethrowing here makes a failed assertion inside the script fail the test itself.
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>Opens the dialog through a main window menu item.</summary>
    Private Shared Sub FromMenu(item As Func(Of prntrec, ToolStripItem), script As Action(Of Form))
        ' A fresh main window for each call gives the test its menu items. Finally disposes it
        ' even when the script throws.
        Dim main As New prntrec
        Try
            OnDialog(Sub() Fire(item(main), "Click"), script)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CreateBuyerSavesTheBuyerWithItsRateList()
        ' Clears rows left by earlier runs so the buyer codes start out unused.
        Sql("delete from buyer where bcode in ('TM-B1','TM-B5')")
        Sql("delete from buyerrate where bcode in ('TM-B1','TM-B5')")
        ' A small real image file is written to the temp folder, so the image path typed into the
        ' form points at a loadable picture.
        Dim img As String = IO.Path.Combine(IO.Path.GetTempPath(), "tm-b1.png")
        Using bmp As New Bitmap(2, 2)
            bmp.Save(img)
        End Using
        FromMenu(Function(m) m.CreateBuyerToolStripMenuItem,
                 Sub(d)
                     Dim b = DirectCast(d, Buyer)
                     b.txtbcode.Text = "TM-B1" : b.txtname.Text = "Test Buyer" : b.txtstreet.Text = "1 High St" : b.txtcountry.Text = "UK" : b.txtwork.Text = "GSTX"
                     b.txtimgloc.Text = img
                     For Each r In {"Q1 D1 12.5 5x8", "Q1 D2 10 4x6", "Q1 D1 9 5x8"}
                         Dim v = r.Split(" "c)
                         b.txtquality.Text = v(0) : b.txtdesign.Text = v(1) : b.txtrate.Text = v(2) : b.txtlen.Text = v(3)
                         Fire(b.btnAddToList, "Click")
                     Next
                     ' Typing a path into the image box is expected to load it into the picture
                     ' box.
                     Assert.Equal(img, b.PictureBox1.ImageLocation)
                     Fire(b.btnsave, "Click")
                     ' a second buyer saved in the same window keeps its rate
                     b.txtbcode.Text = "TM-B5" : b.txtname.Text = "Second Buyer" : b.txtstreet.Text = "2 Low St"
                     b.txtquality.Text = "Q2" : b.txtdesign.Text = "D3" : b.txtrate.Text = "7" : b.txtlen.Text = "6x9"
                     Fire(b.btnAddToList, "Click")
                     Fire(b.btnsave, "Click")
                 End Sub)
        Assert.Equal({"Test Buyer|1 High St|UK|GSTX|" & img}, Col("select bname,street,country,workphone,imgloc from buyer where bcode='TM-B1'"))
        ' Rates read back with two decimals: "12.5" comes back as 12.50 and "10" as 10.00.
        ' Ordering by design puts D1 before D2.
        Assert.Equal({"Q1|D1|12.50|5x8", "Q1|D2|10.00|4x6"}, Col("select quality,design,rate,length from buyerrate where bcode='TM-B1' order by design"))
        Assert.Equal({"Q2|D3|7.00|6x9"}, Col("select quality,design,rate,length from buyerrate where bcode='TM-B5'"))
        Assert.Contains(Said, Function(s) s.Contains("This rate already added"))
    End Sub

    <Fact>
    Public Sub NextBuyerAfterAPickedRateKeepsEachOfItsRates()
        Sql("delete from buyer where bcode in ('TM-B6','TM-B7')")
        Sql("delete from buyerrate where bcode in ('TM-B6','TM-B7')")
        FromMenu(Function(m) m.CreateBuyerToolStripMenuItem,
                 Sub(d)
                     Dim b = DirectCast(d, Buyer)
                     b.txtbcode.Text = "TM-B6" : b.txtname.Text = "Sixth Buyer" : b.txtstreet.Text = "6 High St"
                     b.txtquality.Text = "Q1" : b.txtdesign.Text = "D1" : b.txtrate.Text = "5" : b.txtlen.Text = "5x8"
                     Fire(b.btnAddToList, "Click")
                     Pick(b.ListView1, "Q1")
                     Fire(b.btnsave, "Click")
                     b.txtbcode.Text = "TM-B7" : b.txtname.Text = "Seventh Buyer" : b.txtstreet.Text = "7 High St"
                     For Each r In {"Q3 D4 8 5x8", "Q3 D5 9 4x6"}
                         Dim v = r.Split(" "c)
                         b.txtquality.Text = v(0) : b.txtdesign.Text = v(1) : b.txtrate.Text = v(2) : b.txtlen.Text = v(3)
                         Fire(b.btnAddToList, "Click")
                     Next
                     Fire(b.btnsave, "Click")
                 End Sub)
        Assert.Equal({"Q3|D4|8.00|5x8", "Q3|D5|9.00|4x6"}, Col("select quality,design,rate,length from buyerrate where bcode='TM-B7' order by design"))
    End Sub

    <Fact>
    Public Sub BuyerListEditsRenamesAndDeletesABuyer()
        Sql("delete from buyer where bcode in ('TM-B2','TM-B3','TM-B12')")
        Sql("delete from buyerrate where bcode in ('TM-B2','TM-B3')")
        Sql("insert into buyer (bcode,bname,street,imgloc) values ('TM-B2','Old Name','St','pic.png')")
        Sql("insert into buyer (bcode,bname,street) values ('TM-B12','Other Buyer','St')")
        Sql("insert into buyerrate values ('TM-B2','Q1','D1','10.00','5x8')")
        Dim o As New ordersheet
        Dim loaded As String = Nothing
        OnDialog(Sub() Fire(o.Button6, "Click"),
                 Sub(d)
                     Dim l = DirectCast(d, BuyerList)
                     Pick(l.ListView1, "TM-B2")
                     ' This nested call opens the editor from the list. The list is already open,
                     ' so the editor is the new dialog the script runs on.
                     OnDialog(Sub() Fire(l.btnedit, "Click"),
                              Sub(e)
                                  Dim b = DirectCast(e, Buyer)
                                  loaded = b.txtname.Text & "|" & b.txtimgloc.Text & "|" & b.ListView1.Items.Count
                                  b.txtbcode.Text = "TM-B3" : b.txtname.Text = "New Name"
                                  b.ListView1.Items(0).Selected = True
                                  b.txtrate.Text = "11.00"
                                  Fire(b.btnsave, "Click")
                              End Sub)
                     ' After the save, the list shows the new code and name, keeps the street, and
                     ' leaves the remaining three columns empty.
                     Assert.Contains("TM-B3|New Name|St|||", Cells(l.ListView1))
                     Pick(l.ListView1, "TM-B3")
                     ' The code box edited before the delete: the loaded buyer goes, not the one typed.
                     OnDialog(Sub() Fire(l.btnedit, "Click"), Sub(e)
                                                                  DirectCast(e, Buyer).txtbcode.Text = "TM-B12"
                                                                  Fire(DirectCast(e, Buyer).btndelete, "Click")
                                                              End Sub)
                 End Sub)
        o.Dispose()
        Assert.Equal("Old Name|pic.png|1", loaded)
        ' The edit-mode flag must be cleared once the editor closes.
        Assert.False(Buyer_update)
        Assert.Empty(Col("select * from buyer where bcode in ('TM-B2','TM-B3')"))
        Assert.Equal({"Other Buyer"}, Col("select bname from buyer where bcode='TM-B12'"))
        Assert.Empty(Col("select * from buyerrate where bcode in ('TM-B2','TM-B3')"))
    End Sub

    <Fact>
    Public Sub NewBuyerEnteredAfterADeleteIsSavedWithEachOfItsRates()
        Sql("delete from buyer where bcode in ('TM-B8','TM-B9')")
        Sql("delete from buyerrate where bcode in ('TM-B8','TM-B9')")
        Sql("insert into buyer (bcode,bname,street) values ('TM-B8','Eighth Buyer','St')")
        Sql("insert into buyerrate values ('TM-B8','Q1','D1','10.00','5x8')")
        Dim o As New ordersheet
        OnDialog(Sub() Fire(o.Button6, "Click"),
                 Sub(d)
                     Dim l = DirectCast(d, BuyerList)
                     ' The buyer is picked from the list and opened in edit mode with one rate
                     ' row.
                     Pick(l.ListView1, "TM-B8")
                     OnDialog(Sub() Fire(l.btnedit, "Click"),
                              Sub(e)
                                  Dim b = DirectCast(e, Buyer)
                                  Pick(b.ListView1, "Q1")
                                  Fire(b.btndelete, "Click")
                                  b.txtbcode.Text = "TM-B9" : b.txtname.Text = "Ninth Buyer" : b.txtstreet.Text = "9 High St"
                                  For Each r In {"Q3 D4 8 5x8", "Q3 D5 9 4x6"}
                                      Dim v = r.Split(" "c)
                                      b.txtquality.Text = v(0) : b.txtdesign.Text = v(1) : b.txtrate.Text = v(2) : b.txtlen.Text = v(3)
                                      Fire(b.btnAddToList, "Click")
                                  Next
                                  Fire(b.btnsave, "Click")
                              End Sub)
                 End Sub)
        o.Dispose()
        Assert.Empty(Col("select * from buyer where bcode='TM-B8'"))
        Assert.Equal({"Ninth Buyer|9 High St"}, Col("select bname,street from buyer where bcode='TM-B9'"))
        ' Checking both codes together shows that no TM-B8 rate survives and that TM-B9 has
        ' exactly its two new rows.
        Assert.Equal({"Q3|D4|8.00|5x8", "Q3|D5|9.00|4x6"}, Col("select quality,design,rate,length from buyerrate where bcode in ('TM-B8','TM-B9') order by design"))
    End Sub

    <Fact>
    Public Sub RatesTypedAfterRemovingThePickedRowAreAddedAsNewRows()
        ' The form is shown directly, without a dialog or database checks; only the rate list is
        ' examined.
        Dim b As New Buyer
        b.Show()
        Dim add = Sub(r As String)
                      Dim v = r.Split(" "c)
                      b.txtquality.Text = v(0) : b.txtdesign.Text = v(1) : b.txtrate.Text = v(2) : b.txtlen.Text = v(3)
                      Run(Sub() Fire(b.btnAddToList, "Click"))
                  End Sub
        ' Three rows D1 to D3 are added, all with quality Q1. Pick then selects the first of them,
        ' D1.
        add("Q1 D1 1 5x8") : add("Q1 D2 2 5x8") : add("Q1 D3 3 5x8")
        Pick(b.ListView1, "Q1")
        Run(Sub() Fire(b.btnremove, "Click"))
        add("Q2 D4 4 4x6")
        Dim afterRemove = Cells(b.ListView1)
        b.ListView1.Items(0).Selected = True
        Run(Sub() Fire(b.btnremoveall, "Click"))
        add("Q3 D5 5 6x9") : add("Q3 D6 6 6x9")
        Dim afterRemoveAll = Cells(b.ListView1)
        b.Close()
        Assert.Equal({"Q1|D2|2.00|5x8", "Q1|D3|3.00|5x8", "Q2|D4|4.00|4x6"}, afterRemove)
        Assert.Equal({"Q3|D5|5.00|6x9", "Q3|D6|6.00|6x9"}, afterRemoveAll)
    End Sub

    <Fact>
    Public Sub RemoveTakesOutEachSelectedRateRow()
        Dim b As New Buyer
        b.Show()
        For Each r In {"D1 1", "D2 2", "D3 3"}
            b.txtquality.Text = "Q1" : b.txtdesign.Text = r.Split(" "c)(0) : b.txtrate.Text = r.Split(" "c)(1) : b.txtlen.Text = "5x8"
            Run(Sub() Fire(b.btnAddToList, "Click"))
        Next
        ' Two rows are selected together. Both are removed, leaving only D3, and the next added
        ' row goes after it.
        b.ListView1.Items(0).Selected = True
        b.ListView1.Items(1).Selected = True
        Run(Sub() Fire(b.btnremove, "Click"))
        b.txtquality.Text = "Q2" : b.txtdesign.Text = "D4" : b.txtrate.Text = "4" : b.txtlen.Text = "4x6"
        Run(Sub() Fire(b.btnAddToList, "Click"))
        Dim rows = Cells(b.ListView1)
        b.Close()
        Assert.Equal({"Q1|D3|3.00|5x8", "Q2|D4|4.00|4x6"}, rows)
    End Sub

    <Fact>
    Public Sub FullDetailsShowsTheBuyerReadOnlyAndOnlyOnce()
        Sql("delete from buyer where bcode='TM-B4'")
        Sql("delete from buyerrate where bcode='TM-B4'")
        Sql("insert into buyer (bcode,bname,street) values ('TM-B4','View Name','Road')")
        Sql("insert into buyerrate values ('TM-B4','Q1','D1','10.00','5x8')")
        Dim o As New ordersheet
        ' Full details takes the buyer code from the order sheet's buyer code box.
        o.txtbuyercode.Text = "TM-B4"
        Dim seen As String = Nothing
        OnDialog(Sub() Fire(o.btnBuyerFullDetails, "Click"),
                 Sub(d)
                     Dim b = DirectCast(d, Buyer)
                     seen = b.txtname.Text & "|" & b.txtstreet.Text & "|" & b.btnsave.Enabled & "|" & b.ListView1.Items.Count
                 End Sub)
        o.Dispose()
        Assert.Equal("View Name|Road|False|1", seen)
        ' The next Buyer opened is a blank, editable one; picking a rate row and closing leaves no edit mode behind.
        Dim n As New Buyer
        n.Show()
        ' The "&" in the caption marks the access key letter, so "&Save" is the normal caption a
        ' new buyer window should have.
        Assert.True(n.btnsave.Enabled AndAlso n.txtname.Text = "" AndAlso n.btnsave.Text = "&Save")
        n.txtquality.Text = "Q1" : n.txtdesign.Text = "D1" : n.txtrate.Text = "1" : n.txtlen.Text = "5x8"
        Fire(n.btnAddToList, "Click")
        n.ListView1.Items(0).Selected = True
        n.Close()
        Assert.False(Buyer_update)
    End Sub

    <Fact>
    Public Sub ShipingDetailListsTheBuyersShippingInstructions()
        Sql("delete from ordrstruction where buyercode='TM-B5'")
        Sql("insert into ordrstruction values ('30/04/2026','TM-O1','TM-B5','Sea','Cartons','Agency X','Label','Marks','2','Tot')")
        Dim b As New Buyer
        b.Show()
        ' The dialog reads the buyer code from this box.
        b.txtbcode.Text = "TM-B5"
        Dim rows As List(Of String) = Nothing
        OnDialog(Sub() Fire(b.Button1, "Click"), Sub(d) rows = Cells(DirectCast(d, ShipingDetail).ListView1))
        b.Close()
        Assert.Equal({"TM-O1|30/04/2026|Sea|Cartons|Agency X|Label|Marks|2|Tot"}, rows)
    End Sub

    <Fact>
    Public Sub BuyerDetailsListsTheBuyersOrders()
        Sql("delete from ordersheet where osno like 'TM-%'")
        Sql("insert into ordersheet (osno,dat,buyercode,totqnty,issueqnty,pono,dd) values ('TM-O2','01/03/2026','TM-B6',10,4,'7','30/04/2026')")
        Dim o As New ordersheet
        o.txtbuyercode.Text = "TM-B6"
        Dim rows As List(Of String) = Nothing
        OnDialog(Sub() Fire(o.ListView2, "DoubleClick"), Sub(d) rows = Cells(DirectCast(d, BuyerDetails).ListView1))
        o.Dispose()
        Assert.Equal({"TM-O2|01/03/2026|7|10|4|6|30/04/2026"}, rows)
        ' This flag must be false once the details dialog has closed.
        Assert.False(Buyer_Boolean)
    End Sub

    <Fact>
    Public Sub ContractorCreatesAndEditsAParty()
        Sql("delete from contractor where cid like 'TM-%'")
        FromMenu(Function(m) m.CreateContractorToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, Contractor)
                     f.txtcid.Text = "TM-DYER" : f.txtnam.Text = "Test Dyer" : f.cmbtype.Text = "Dyer" : f.txtstreet.Text = "Mill Road" : f.txtaliasname.Text = "GST1"
                     ' The first save creates the party.
                     Fire(f.btnsave, "Click")
                     f.txtcid.SelectedItem = "TM-DYER"
                     Assert.Equal("Mill Road", f.txtstreet.Text)
                     f.txtcity.Text = "Bhadohi"
                     Fire(f.btnsave, "Click")
                 End Sub)
        Assert.Equal({"Test Dyer|Dyer|Mill Road|Bhadohi|GST1"}, Col("select nam,type,street,city,aliasname from contractor where cid='TM-DYER'"))
    End Sub

    <Fact>
    Public Sub FinisherListCreatesAndEditsFinishers()
        Sql("delete from finisher where fid like 'TM-%'")
        Sql("delete from finishingtype where finishingname='TM-WASH'")
        Sql("insert into finishingtype values ('TM-WASH','')")
        Dim l As New FinisherList
        l.Show()
        OnDialog(Sub() Fire(l.btnnew, "Click"),
                 Sub(d)
                     Dim f = DirectCast(d, Finisher)
                     Assert.Contains("TM-WASH", f.cmbwork.Items.Cast(Of String))
                     f.txtfid.Text = "TM-F1" : f.txtnam.Text = "Test Finisher" : f.cmbwork.Text = "TM-WASH" : f.txtcity.Text = "Agra" : f.txtmobile.Text = "999"
                     Fire(f.btnsave, "Click")
                 End Sub)
        ' finishingProcess reads name, city and contact from columns 1, 4 and 9.
        Assert.Equal({"TM-F1|Test Finisher||TM-WASH|Agra|||||999"}, Col("select fid,nam,street,work,city,state,country,pin,phone,mobile from finisher where fid='TM-F1'"))
        ' After the new dialog closes, the list must already show TM-F1, or Pick throws.
        Pick(l.ListView1, "TM-F1")
        Dim loaded As String = Nothing
        OnDialog(Sub() Fire(l.btnedit, "Click"),
                 Sub(d)
                     Dim f = DirectCast(d, Finisher)
                     loaded = f.txtnam.Text
                     f.txtcity.Text = "Jaipur"
                     Fire(f.btnsave, "Click")
                 End Sub)
        l.Close()
        ' The test type is removed before the assertions, so it is cleaned up whether or not they
        ' pass.
        Sql("delete from finishingtype where finishingname='TM-WASH'")
        Assert.Equal("Test Finisher", loaded)
        Assert.Equal({"Jaipur"}, Col("select city from finisher where fid='TM-F1'"))
    End Sub

    <Fact>
    Public Sub ItemsCreatesAMaterialAndItsShadeCode()
        Sql("delete from materials where material='TM-WOOL'")
        Sql("delete from color_code where color='TM-RED'")
        FromMenu(Function(m) m.ItemsToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, Creatematerial)
                     f.cmbmaterial.Text = "TM-WOOL" : f.txtsubmaterial.Text = "TM-RED" : f.txtqnty.Text = "5" : f.txtcode.Text = "W1" : f.txtpurrate.Text = "200"
                     f.txtdyeingrate.Text = "30" : f.txthsn.Text = "5101" : f.txtgst.Text = "5" : f.txtcolorcode.Text = "R-12"
                     Fire(f.btnsave, "Click")
                     ' After a save, the new material appears in the material combo.
                     Assert.Contains("TM-WOOL", f.cmbmaterial.Items.Cast(Of String))
                     f.txtsubmaterial.Text = "TM-RED"
                     Fire(f.btnsave, "Click")
                 End Sub)
        Assert.Contains(Said, Function(s) s.Contains("already exists"))
        ' Editcreatematerial and the stock screens read materials by position.
        Assert.Equal({"TM-WOOL|TM-RED|5|Kg.|W1|200|30|5101|5"}, Col("select * from materials where material='TM-WOOL'"))
        ' The shade code is stored with rate 30, the same value typed as the dyeing rate. The unit
        ' "Kg." in the materials row above is filled in by the form, not typed.
        Assert.Equal({"R-12|30"}, Col("select code,rt from color_code where color='TM-RED'"))
    End Sub

    <Fact>
    Public Sub EditColorCodeListsUpdatesAndDeletesCodes()
        Sql("delete from color_code where color like 'TM-%'")
        ' The color_code table takes four values: colour, code, rate and a final field.
        Sql("insert into color_code values ('TM-BLUE','B-1','20','-')")
        FromMenu(Function(m) m.ColorsToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, Edit_Color_Code)
                     Pick(f.ListView1, "TM-BLUE")
                     f.txtcode.Text = "B-2" : f.txtdrt.Text = "25"
                     ' The update is checked while the dialog is still open, before the same row
                     ' is picked again and deleted.
                     Fire(f.btnupdate, "Click")
                     Assert.Equal({"B-2|25"}, Col("select code,rt from color_code where color='TM-BLUE'"))
                     Pick(f.ListView1, "TM-BLUE")
                     Fire(f.btndelete, "Click")
                 End Sub)
        Assert.Empty(Col("select * from color_code where color='TM-BLUE'"))
    End Sub

    <Fact>
    Public Sub EditColorCodeSecondUpdateWithoutAChoiceChangesNoOtherCode()
        Sql("delete from color_code where color like 'TM-%'")
        Sql("insert into color_code values ('TM-A','A-1','20','-'), ('TM-B','B-1','20','-')")
        FromMenu(Function(m) m.ColorsToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, Edit_Color_Code)
                     Pick(f.ListView1, "TM-A")
                     f.txtcolor.Text = "TM-C"
                     Fire(f.btnupdate, "Click")
                     Fire(f.btnupdate, "Click")
                 End Sub)
        Assert.Equal({"TM-B|B-1", "TM-C|A-1"}, Col("select color,code from color_code where color like 'TM-%' order by color"))
    End Sub

    <Fact>
    Public Sub CollectionsCreatesUpdatesAndDeletesHsnCodes()
        Sql("delete from collection where collectionno like 'TM-%'")
        FromMenu(Function(m) m.CollectionsToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, createCollection)
                     f.txtCollectionNo.Text = "TM-5701" : f.cmbQuality.Text = "Q1" : f.cmbDesign.Text = "D1" : f.cmbColor.Text = "Red" : f.cmbSize.Text = "5x8" : f.cmbShape.Text = "Rect"
                     Fire(f.btnSave, "Click")
                     Fire(f.btnSave, "Click")
                     Pick(f.ListCollection, "TM-5701")
                     ' The double-click arguments give the left button, a click count of 2, and
                     ' position 0,0. The double-click loads the row into the edit fields txtcol
                     ' and txtColor, which are separate from the create fields.
                     Fire(f.ListCollection, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                     f.txtcol.Text = "TM-5702" : f.txtColor.Text = "Blue"
                     Fire(f.btnUpdate, "Click")
                     ' The update changes the number and colour but keeps the quality, design,
                     ' size and shape.
                     Assert.Equal({"TM-5702|Q1|D1|5x8|Blue|Rect"}, Col("select collectionno,quality,design,siz,color,shape from collection where collectionno like 'TM-%'"))
                     Pick(f.ListCollection, "TM-5702")
                     Fire(f.btnDelete, "Click")
                 End Sub)
        Assert.Contains(Said, Function(s) s.Contains("Please Select Other HSN Code No"))
        Assert.Empty(Col("select * from collection where collectionno like 'TM-%'"))
    End Sub

    <Fact>
    Public Sub CollectionsUpdateChangesTheDoubleClickedRowAfterASaveInBetween()
        Sql("delete from collection where collectionno like 'TM-%'")
        ' Two rows with seven columns each, the last one empty. TM-5712 is left out so that it can
        ' sort between them later.
        Sql("insert into collection values ('TM-5711','Q1','D1','5x8','Red','Rect',''), ('TM-5713','Q1','D1','5x8','Red','Rect','')")
        FromMenu(Function(m) m.CollectionsToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, createCollection)
                     Pick(f.ListCollection, "TM-5713")
                     Fire(f.ListCollection, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                     ' a new code saved meanwhile sorts in before the double-clicked one
                     f.txtCollectionNo.Text = "TM-5712" : f.cmbQuality.Text = "Q1" : f.cmbDesign.Text = "D1" : f.cmbColor.Text = "Red" : f.cmbSize.Text = "5x8" : f.cmbShape.Text = "Rect"
                     Fire(f.btnSave, "Click")
                     f.txtColor.Text = "Blue"
                     Fire(f.btnUpdate, "Click")
                 End Sub)
        Assert.Equal({"TM-5711|Red", "TM-5712|Red", "TM-5713|Blue"}, Col("select collectionno,color from collection where collectionno like 'TM-%' order by collectionno,color"))
        Sql("delete from collection where collectionno like 'TM-%'")
    End Sub

    <Fact>
    Public Sub SizeSettingsAddsReplacesAndDeletesSizes()
        Sql("delete from sizesetting where ms like 'TM%'")
        Sql("delete from sizescale where fsize like 'TM%'")
        FromMenu(Function(m) m.SizeSettingsToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, Sizesetting)
                     f.txtms.Text = "TM170x240" : f.txtkhap.Text = "165x235" : f.txtfinishing.Text = "5.7x8" : f.cmblen.Text = "Meter"
                     ' The first save stores the standard size, khap, finishing size and unit.
                     Fire(f.btnsave, "Click")
                     f.txtkhap.Text = "166x236"
                     Fire(f.btnsave, "Click")
                     f.txtms.Text = "TM200x300" : f.txtkhap.Text = "195x295"
                     ' A second size is saved and then deleted, so it must not appear in the final
                     ' table.
                     Fire(f.btnsave, "Click")
                     Pick(f.ListView1, "TM200x300")
                     Fire(f.btndelete, "Click")
                     ' With the scale box checked, the save writes to sizescale as finishing size,
                     ' standard size, ysize. sizesetting keeps 5.7x8, not TM5.7x8.
                     f.chkscale.Checked = True
                     f.txtms.Text = "TM170x240" : f.txtfinishing.Text = "TM5.7x8" : f.txtysize.Text = "1.8x2.6"
                     Fire(f.btnsave, "Click")
                 End Sub)
        ' recieve and finishingProcess read khap by standard size; PakingList the finishing size of Meter rows;
        ' Purchasecarpet and pur_report the standard size of a feet size.
        Assert.Equal({"TM170x240|166x236|5.7x8|Meter"}, Col("select * from sizesetting where ms like 'TM%'"))
        Assert.Equal({"TM5.7x8|TM170x240|1.8x2.6"}, Col("select * from sizescale where fsize like 'TM%'"))
    End Sub

    <Fact>
    Public Sub FinishingsTypeGivesEachTypeItsOwnTable()
        Sql("delete from finishingtype where finishingname like 'TM-%'")
        Dim used = Col("select tablename from finishingtype")
        ' Lists the table numbers 1 to 10 that no existing type uses. For example, if 1, 2 and 4
        ' are taken, free is 3, 5, 6 and so on; TM-BINDING gets 3, and the form is expected to
        ' propose 5.
        Dim free = Enumerable.Range(1, 10).Select(Function(n) CStr(n)).Where(Function(n) Not used.Contains(n)).ToList()
        Sql("insert into finishingtype values ('TM-BINDING',@p0)", free(0))
        FromMenu(Function(m) m.FinishingsTypeToolStripMenuItem,
                 Sub(d)
                     Dim f = DirectCast(d, Finishingtype0)
                     ' The form proposes the next unused table number, skipping the one just given
                     ' to TM-BINDING.
                     Assert.Equal(free(1), f.cmbtable.Text)
                     f.txtname.Text = "TM-WASHING"
                     Fire(f.btnsave, "Click")
                     f.txtname.Text = "TM-KHATTI" : f.cmbtable.Text = free(0)
                     Fire(f.btnsave, "Click")
                     Pick(f.ListView1, "TM-BINDING")
                     Fire(f.btndelete, "Click")
                 End Sub)
        ' The rows are read before the cleanup so the assertions can run after it.
        Dim rows = Col("select * from finishingtype where finishingname like 'TM-%'")
        Sql("delete from finishingtype where finishingname like 'TM-%'")
        Assert.Contains(Said, Function(s) s.Contains("already used"))
        Assert.Equal({"TM-WASHING|" & free(1)}, rows)
    End Sub

    <Fact>
    Public Sub FinishingRateKeepsOneGeneralAndOneFinisherRatePerKey()
        Sql("delete from finishingrate where fintype='TM-WASH'")
        Sql("delete from finisherrate where fintype='TM-WASH'")
        Dim f As New Finishing_Rate
        f.Show()
        ' General rate for type TM-WASH, quality Q1, design D1 and unit F.
        f.cmbtype.Text = "TM-WASH" : f.cmbquality.Text = "Q1" : f.cmbdesign.Text = "D1" : f.cmbunit.Text = "F" : f.txtrate.Text = "12"
        Fire(f.btnsave, "Click")
        f.txtrate.Text = "14"
        Fire(f.btnsave, "Click")
        ' With the finisher box checked, the save goes to the finisher rates for TM-F1 and leaves
        ' the general rate at 14.
        f.chkfinisher.Checked = True
        f.cmbfid.Text = "TM-F1" : f.txtrate.Text = "15"
        Fire(f.btnsave, "Click")
        Assert.Contains("TM-F1|TM-WASH|Q1|D1|F|15", Cells(f.ListView1))
        f.Close()
        ' finishingProcess reads the rate from column 4 of finishingrate and column 3 of finisherrate.
        Assert.Equal({"TM-WASH|Q1|D1|F|14"}, Col("select * from finishingrate where fintype='TM-WASH'"))
        Assert.Equal({"TM-F1|Q1|D1|15|F|TM-WASH"}, Col("select * from finisherrate where fintype='TM-WASH'"))
    End Sub
End Class
