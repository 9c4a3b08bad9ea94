Imports System.IO

''' <summary>Vendor (weaving) issue orders: Issueorder2, Issueorder, issueorderReport and the slip prints.</summary>
Public Class VendorOrderTests
    ' Order osno: 10 pieces of Q7 / D7 / colour, size 5x8 in feet, line tno 1 (bales 1-10); weaver W7.
    Private Sub MakeOrder(osno As String, Optional colour As String = "Red")
        ' Start runs first. The deletes below match only this order number, so rows of other
        ' orders, even on the same slip, are left alone.
        Start()
        For Each t In {"ordersheet", "sheetdetails", "issueorder", "isudetails", "isumasterrate", "isumatrate", "recieved", "orderoptions2"}
            ' Every table listed has an osno column. A leftover row from an earlier run of the
            ' same order would otherwise change the counts.
            Sql("delete from " & t & " where osno=@p0", osno)
        Next
        Sql("insert into ordersheet (osno, dat, buyercode, totqnty, len, pono) values (@p0, '01/06/2026', 'B7', 10, 'F', 'PO7')", osno)
        ' colour defaults to "Red". The colour test passes one no other order uses, so looking up
        ' by colour finds only this order.
        Sql("insert into sheetdetails (osno, siz, design, shape, color, quantity, tno, startbale, endbale, quality) values (@p0, '5x8', 'D7', 'Rect', @p1, 10, 1, '1', '10', 'Q7')", osno, colour)
        Sql("delete from contractor where cid='W7'")
        ' W7 is recreated on every call with a street. The street-list test relies on it.
        Sql("insert into contractor (cid, nam, street, city, mobile) values ('W7', 'Weaver Seven', 'Mill St', 'Bhadohi', '98')")
    End Sub

    ' Slip of 4 pieces (bales 1-4) of the order's line, issued to W7.
    Private Sub MakeSlip(osno As String, slip As String, Optional unit As String = "F")
        ' The values are positional: 4 pieces, line '1', the slip, the unit ('F' unless given),
        ' bales '1' to '4', the due date and then the sizes.
        Sql("insert into issueorder values ('W7', @p0, '01/06/2026', 4, '1', @p1, @p2, '1', '4', '10/06/2026', '5x8', '5x8', 'Weaving', 0, 0)", osno, slip, unit)
        ' The slip line's rate is '25'. The job-slip print expects this rate.
        Sql("insert into isudetails values ('W7', @p0, @p1, 'Q7', 'D7', 'Red', '1', '25', '2')", osno, slip)
        Sql("insert into isumasterrate values ('W7', @p0, @p1, '25', '0', '2', 'Q7 ', 'D7', '5x8')", osno, slip)
        ' The issued counts on the sheet line and the order are set to 4 to match the slip. The
        ' tests that lower or raise them start from this.
        Sql("update sheetdetails set isueqnty=4 where osno=@p0", osno)
        Sql("update ordersheet set issueqnty=4 where osno=@p0", osno)
    End Sub

    Private Function OpenIssue(Optional f As Issueorder2 = Nothing) As Issueorder2
        ' An Issueorder can be passed in and is shown the same way. Callers cast the result back
        ' to reach its own controls.
        f = If(f, New Issueorder2)
        f.Show()
        ' W7 is selected after Show, so whatever Load has filled into txtId is already present.
        f.txtId.SelectedItem = "W7"
        Return f
    End Function

    ' Slip slip loaded for W7, its first line picked into the edit panel (Panel19).
    Private Function OpenEditPanel(slip As String) As Issueorder2
        Dim f = OpenIssue()
        f.txtSlipNo.Text = slip
        Enter(f.txtSlipNo)
        f.list.Items(0).Selected = True
        ' A single click is fired before the double-click, in the order a real mouse raises them.
        ' The double-click opens the edit panel for the selected line.
        Fire(f.list, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Fire(f.list, "DoubleClick")
        Return f
    End Function

    Private Sub Pick(f As Issueorder2, osno As String, slip As String, qty As String)
        f.txtSlipNo.Text = slip
        ' When CheckBox3 is ticked, the caller passes a colour here in place of an order number.
        f.txtordersheet.SelectedItem = osno
        f.list.Items(0).Selected = True
        f.txtqnt.Text = qty
        ' Leaving the quantity box fills the bale range of the selected line. For example, 3
        ' pieces from bale 1 give "1-3".
        Fire(f.txtqnt, "LostFocus")
        f.txtrate.Text = "12.50"
    End Sub

    Private Sub Enter(c As Control)
        Fire(c, "KeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub IssuesOrderLinesToAWeaverOnASlip()
        MakeOrder("T7-A")
        ' MakeOrder clears only by order number, so a slip 7701 under some other order is also
        ' deleted.
        Sql("delete from issueorder where slipno='7701'")
        Dim f = OpenIssue()
        Pick(f, "T7-A", "7701", "3")
        Assert.Equal("1-3", f.list.Items(0).SubItems(1).Text)
        Fire(f.btnadd, "Click")
        ' Adding a line enables Button2, which saves the slip.
        Assert.True(f.Button2.Enabled)
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Dim o = Sql("select id, quantity, tno, len, startbale, endbale, paymode, mapsiz, mapshad from issueorder where slipno='7701'")
        ' The paymode column holds the size, as it does again after the update test edits the
        ' size.
        Assert.Equal("W7|3|1|F|1|3|5x8|5x8|Weaving", String.Join("|", o.Rows(0).ItemArray))
        ' The rate is stored as text exactly as typed, "12.50".
        Assert.Equal("12.50", Sql("select rate from isudetails where slipno='7701'").Rows(0)(0))
        Assert.Equal(3.0, Sql("select isueqnty from sheetdetails where osno='T7-A'").Rows(0)(0))
        Assert.Equal(3.0, Sql("select issueqnty from ordersheet where osno='T7-A'").Rows(0)(0))
        ' The success message is found among the texts collected in Said.
        Assert.Contains(Said, Function(s) s.Contains("Order Issued Successfully"))
    End Sub

    <Fact>
    Public Sub AddingSeveralCarpetsTakesThemAllOffTheList()
        MakeOrder("T7-L")
        Sql("insert into sheetdetails (osno, siz, design, shape, color, quantity, tno, startbale, endbale, quality) values ('T7-L', '4x6', 'D7', 'Rect', 'Red', 5, 2, '11', '15', 'Q7')")
        Dim f = OpenIssue()
        Pick(f, "T7-L", "7720", "1")
        ' Both lines are selected before the add, and the add takes every selected line.
        f.list.Items(1).Selected = True
        Fire(f.btnadd, "Click")
        Assert.Equal(2, f.List1.Items.Count)
        Assert.Equal(0, f.list.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickShowsTheCarpetPicture()
        MakeOrder("T7-P")
        Dim f = OpenIssue()
        Pick(f, "T7-P", "7709", "1")
        Dim png As New MemoryStream
        Dim b As New Drawing.Bitmap(3, 2)
        b.Save(png, Drawing.Imaging.ImageFormat.Png)
        ' The picture file name is built from quality, design and the line's column 5, with the
        ' extension ".img".
        File.WriteAllBytes(GetImageDir() & "Q7_D7_" & f.list.Items(0).SubItems(5).Text & ".img", png.ToArray())
        Fire(f.list, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' A width of 3 shows that the bitmap written above, and no other image, was loaded.
        Assert.Equal(3, f.PictureBox2.Image.Width)
        f.Close()
    End Sub

    <Fact>
    Public Sub IssueByColourCountsTheIssueOnEachLinesOwnOrder()
        MakeOrder("T7-C", "Teal7")
        Sql("delete from issueorder where slipno='7706'")
        Dim f = OpenIssue()
        ' CheckBox3 lists lines by colour, so Pick receives the colour "Teal7".
        f.CheckBox3.Checked = True
        Pick(f, "Teal7", "7706", "2")
        Fire(f.btnadd, "Click")
        ' The added line carries its own order, T7-C, in column 14. The save counts the issue
        ' against that order.
        Assert.Equal("T7-C", f.List1.Items(0).SubItems(14).Text)
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Assert.Equal(2.0, Sql("select isueqnty from sheetdetails where osno='T7-C'").Rows(0)(0))
        Assert.Equal("T7-C", Sql("select osno from issueorder where slipno='7706'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub GucchiRatesOfTheCheckedLinesAreSavedWithTheSlip()
        MakeOrder("T7-G")
        Sql("delete from isumatrate where slipno='7707'")
        Sql("delete from materialsetting where quality='Q7'")
        ' The material setting is keyed by quality, design and colour, so it matches the Red line
        ' of Q7 and D7.
        Sql("insert into materialsetting (quality, design, color, material, submaterial, quantity) values ('Q7', 'D7', 'Red', 'Wool', 'Wool 7s', 1)")
        Dim f = OpenIssue()
        Pick(f, "T7-G", "7707", "2")
        f.list.Items(0).Checked = True
        ' Validate lists the yarns of the checked lines in listGucchi.
        Fire(f.btnValidate, "Click")
        Assert.Equal("Wool 7s", f.listGucchi.Items(0).Text)
        f.listGucchi.Items(0).Selected = True
        ' The rate is set on the selected yarn and is saved with the slip as its isumatrate row.
        f.txtGucchiRate.Text = "5"
        Fire(f.btnadd, "Click")
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Assert.Equal("Wool 7s|5", String.Join("|", Sql("select submaterial, rate from isumatrate where slipno='7707'").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub SplitsPiecesOfASlipToASubJobOrder()
        MakeOrder("T7-S")
        Sql("delete from issueorder where slipno in ('7702', '770201')")
        MakeSlip("T7-S", "7702")
        Dim f = OpenIssue()
        f.txtSlipNo.Text = "7702"
        Enter(f.txtSlipNo)
        ' With the sub job order ticked, the add moves pieces off slip 7702 onto slip 770201.
        f.cbSubJobOrder.Checked = True
        f.txtSubJobOrder.Text = "770201"
        f.list.Items(0).Selected = True
        f.txtqnt.Text = "1"
        ' Both the add and the save ask for confirmation. Each is answered Yes.
        Run(Sub() Fire(f.btnadd, "Click"), DialogResult.Yes)
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        ' The one piece moved is bale 1 only. The new slip copies the size, map and unit of the
        ' original.
        Assert.Equal("1|1|1|5x8|Weaving|F", String.Join("|", Sql("select quantity, startbale, endbale, mapsiz, mapshad, len from issueorder where slipno='770201'").Rows(0).ItemArray))
        ' The original slip keeps the other 3 of its 4 pieces.
        Assert.Equal(3.0, Sql("select quantity from issueorder where slipno='7702'").Rows(0)(0))
        Assert.Equal(1, Sql("select * from isudetails where slipno='770201'").Rows.Count)
    End Sub

    <Fact>
    Public Sub AnsweringNoToTheSplitKeepsTheFormAndItsLines()
        MakeOrder("T7-N")
        Sql("delete from issueorder where slipno in ('7721', '772101')")
        MakeSlip("T7-N", "7721")
        Dim f = OpenIssue()
        f.txtSlipNo.Text = "7721"
        Enter(f.txtSlipNo)
        f.cbSubJobOrder.Checked = True
        f.txtSubJobOrder.Text = "772101"
        f.list.Items(0).Selected = True
        f.txtqnt.Text = "1"
        Run(Sub() Fire(f.btnadd, "Click"), DialogResult.Yes)
        Dim n = 0
        ' The callback sees each prompt in turn. n counts them, and only the first is answered
        ' Yes.
        Run(Sub() Fire(f.Button2, "Click"), , Sub(d)
                                                   n += 1
                                                   d.DialogResult = If(n = 1, DialogResult.Yes, DialogResult.No)
                                               End Sub)
        ' Saving raises exactly two prompts. Answering No to the second stops the save.
        Assert.Equal(2, n)
        ' The form stays open after the No, with its one added line still in List1.
        Assert.False(f.IsDisposed)
        Assert.Equal(1, f.List1.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub UpdatesAnIssuedLineFromItsEditPanel()
        MakeOrder("T7-U")
        Sql("delete from issueorder where slipno='7714'")
        MakeSlip("T7-U", "7714")
        Dim f = OpenEditPanel("7714")
        ' The edit panel takes a quantity of 3, bales 1-3 and a rate of 30.
        f.txtPqnty.Text = "3"
        f.txtpBale.Text = "1-3"
        f.txtPrate.Text = "30"
        Run(Sub() Fire(f.btnPupdate, "Click"), DialogResult.Yes)
        ' Quantity and bales change while the due date is kept.
        Assert.Equal("3|1|3|10/06/2026", String.Join("|", Sql("select quantity, startbale, endbale, dd from issueorder where slipno='7714'").Rows(0).ItemArray))
        Assert.Equal("30", Sql("select rate from isudetails where slipno='7714'").Rows(0)(0))
        ' The rate is written both to the slip line and to the rate row's weavingrate.
        Assert.Equal("30", Sql("select weavingrate from isumasterrate where slipno='7714'").Rows(0)(0))
        ' The issued counts drop from 4 to 3, by the one piece taken off.
        Assert.Equal(3.0, Sql("select isueqnty from sheetdetails where osno='T7-U'").Rows(0)(0))
        Assert.Equal(3.0, Sql("select issueqnty from ordersheet where osno='T7-U'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub MovedLineLeavesTheListSoUpdateDoesNotCountItAgain()
        MakeOrder("T7-M")
        Sql("delete from issueorder where slipno in ('7717', '7718')")
        MakeSlip("T7-M", "7717")
        Dim f = OpenEditPanel("7717")
        ' CheckBox10 moves the line to the weaver and slip typed below.
        f.CheckBox10.Checked = True
        f.txtnam.Text = "W7"
        f.txtslp.Text = "7718"
        Run(Sub() Fire(f.btnPupdate, "Click"), DialogResult.Yes)
        ' The moved line leaves the list. btnupdate then has nothing left to count a second time.
        Assert.Equal(0, f.list.Items.Count)
        Run(Sub() Fire(f.btnupdate, "Click"))
        f.Close()
        Assert.Equal("7718", Sql("select slipno from issueorder where osno='T7-M'").Rows(0)(0))
        ' The counts stay at 4 because the same pieces now sit on slip 7718.
        Assert.Equal(4.0, Sql("select isueqnty from sheetdetails where osno='T7-M'").Rows(0)(0))
        Assert.Equal(4.0, Sql("select issueqnty from ordersheet where osno='T7-M'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub PickedDueDateSetsTheDaysAndIsSaved()
        MakeOrder("T7-Z")
        Sql("delete from issueorder where slipno='7719'")
        Dim f = OpenIssue()
        f.dt.Value = New Date(2026, 6, 1)
        ' The 10 days typed here are replaced when a due date is picked.
        f.txtdays.Text = "10"
        f.ddat.Value = New Date(2026, 6, 25)
        ' 24 is the number of days from the issue date to the picked due date.
        Assert.Equal("24", f.txtdays.Text)
        Pick(f, "T7-Z", "7719", "3")
        Fire(f.btnadd, "Click")
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        f.Close()
        ' The saved due date is the picked one, not the issue date plus 10 days.
        Assert.Equal("25/06/2026", Sql("select dd from issueorder where slipno='7719'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DaysOfOnlyASignKeepTheDueDateOnTheIssueDate()
        Start()
        Dim f = OpenIssue()
        f.dt.Value = New Date(2026, 6, 1)
        ' A lone "-" has no digits.
        f.txtdays.Text = "-"
        Run(Sub()
                ' Both pressing Enter and leaving the box are tried. Neither moves the due date
                ' off the issue date.
                Enter(f.txtdays)
                Fire(f.txtdays, "LostFocus")
            End Sub)
        Assert.Equal(New Date(2026, 6, 1), f.ddat.Value.Date)
        f.Close()
    End Sub

    <Fact>
    Public Sub UpdateWritesBackTheEditedLinesOfALoadedSlip()
        MakeOrder("T7-V")
        Sql("delete from issueorder where slipno='7716'")
        MakeSlip("T7-V", "7716")
        Dim f = OpenIssue()
        f.txtSlipNo.Text = "7716"
        Enter(f.txtSlipNo)
        ' Loading a saved slip with Enter enables btnupdate.
        Assert.True(f.btnupdate.Enabled)
        f.list.Items(0).Selected = True
        f.txtrate.Text = "40"
        ' The new issue size is written as the slip's paymode and as the rate row's size.
        f.txtissuesize.Text = "5.2x8"
        Run(Sub() Fire(f.btnupdate, "Click"))
        ' The quantity stays at 4 because only the rate and size were edited.
        Assert.Equal("4|5.2x8", String.Join("|", Sql("select quantity, paymode from issueorder where slipno='7716'").Rows(0).ItemArray))
        Assert.Equal("40", Sql("select rate from isudetails where slipno='7716'").Rows(0)(0))
        Assert.Equal("40|5.2x8", String.Join("|", Sql("select weavingrate, siz from isumasterrate where slipno='7716'").Rows(0).ItemArray))
        f.Close()
    End Sub

    ' Weaver W7H has one slip line on each of three order sheets.
    <Fact>
    Public Sub FullDetailsShowTheWeaversIssuedAndReceivedPieces()
        ' The three passes make orders T7-H, T7-H2 and T7-H3 with slips 7715, 7725 and 7735.
        For Each s In {"1", "2", "3"}
            Dim osno = If(s = "1", "T7-H", "T7-H" & s), slip = "77" & s & "5"
            MakeOrder(osno)
            Sql("delete from issueorder where slipno=@p0", slip)
            MakeSlip(osno, slip)
        Next
        ' All three slips are moved to weaver W7H after MakeSlip has written them for W7.
        Sql("update issueorder set id='W7H' where slipno in ('7715', '7725', '7735')")
        ' One piece of slip 7715 is received.
        Sql("insert into recieved (id, osno, slipno, tno, ddat, quantity) values ('W7H', 'T7-H', '7715', '1', '10/06/2026', 1)")
        Sql("delete from contractor where cid='W7H'")
        ' W7H gets a contractor row that holds only its id.
        Sql("insert into contractor (cid) values ('W7H')")
        Dim f = OpenIssue()
        f.txtId.SelectedItem = "W7H"
        Dim rows As New List(Of String)
        Run(Sub() Fire(f.btnfulldetails, "Click"), , Sub(d)
                                                          ' The full-details button opens an issueorderReport.
                                                          ' Its rows are read before the callback closes it.
                                                          For Each it As ListViewItem In CType(d, issueorderReport).list.Items
                                                              rows.Add(String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                                                          Next
                                                          d.Close()
                                                      End Sub)
        ' Slip 7715 shows 4 issued, 1 received and 3 still due, with nothing in the last two
        ' columns.
        Assert.Equal("7715|D7|Red|5x8|Q7|14.88|4|1|3|0|0.00", rows(0))
        Assert.Contains(rows, Function(r) r.StartsWith("7725|"))
        Assert.Contains(rows, Function(r) r.StartsWith("7735|"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowIdListsTheWeaversOfAStreet()
        MakeOrder("T7-I")
        Dim f = OpenIssue()
        Fire(f.btnShowId, "Click")
        ' btnShowId shows ComboBox1 with the streets.
        Assert.True(f.ComboBox1.Visible)
        ' This is W7's street as written by MakeOrder.
        f.ComboBox1.SelectedItem = "Mill St"
        Assert.Contains("W7", f.txtId.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        ' Choosing a street also switches the form to the tabGucchi tab.
        Assert.Same(f.tabGucchi, f.TabControl.SelectedTab)
        f.Close()
    End Sub

    <Fact>
    Public Sub IssuesWithoutAnOrderSheet()
        MakeOrder("T7-W")
        ' The order sheet and sheet line are deleted so the save has to create both.
        Sql("delete from ordersheet where osno='T7-W'")
        Sql("delete from sheetdetails where osno='T7-W'")
        Dim f = CType(OpenIssue(New Issueorder), Issueorder)
        ' The Issueorder form opens with its panel for issuing without an order sheet already
        ' visible.
        Assert.True(f.Pnlissuorder.Visible)
        f.txtordersheet.Text = "T7-W"
        f.txtSlipNo.Text = "7705"
        f.txtquality.Text = "Q7" : f.txtdesign.Text = "D7" : f.txtcolor.Text = "Red" : f.txtsize.Text = "5x8" : f.txtshape.Text = "Rect"
        f.txtqunt.Text = "2" : f.txttno.Text = "1" : f.strtbal.Text = "11" : f.endbal.Text = "12"
        Run(Sub() Fire(f.btnsav, "Click"), DialogResult.Yes)
        ' The save creates the order with the slip's 2 pieces as its total and its issued count.
        Assert.Equal(2.0, Sql("select totqnty from ordersheet where osno='T7-W'").Rows(0)(0))
        Assert.Equal(2.0, Sql("select isueqnty from sheetdetails where osno='T7-W'").Rows(0)(0))
        ' The slip row keeps the typed bales 11 to 12, with the size in paymode.
        Assert.Equal("W7|2|11|12|5x8|Weaving", String.Join("|", Sql("select id, quantity, startbale, endbale, paymode, mapshad from issueorder where osno='T7-W'").Rows(0).ItemArray))
        Assert.Equal(1, Sql("select * from isumasterrate where osno='T7-W'").Rows.Count)
        f.Close()
    End Sub

    ' Bales are numbered inclusively: 2 pieces from bale n end on bale n + 1, however often the quantity is left.
    <Fact>
    Public Sub QuantityWithoutAnOrderSheetEndsOnItsLastBale()
        Start()
        Dim f = CType(OpenIssue(New Issueorder), Issueorder)
        f.txtordersheet.Text = "T7-W"
        f.txtqunt.Text = "2"
        Fire(f.txtqunt, "LostFocus")
        ' The second LostFocus must not push the end bale any further.
        Fire(f.txtqunt, "LostFocus")
        ' For example, start 11 with 2 pieces gives end 12.
        Assert.Equal(CInt(f.strtbal.Text) + 1, CInt(f.endbal.Text))
        f.Close()
    End Sub

    <Fact>
    Public Sub BlankWeightSavesNoHalfOrder()
        MakeOrder("T7-O")
        Sql("delete from ordersheet where osno='T7-O'")
        Sql("delete from sheetdetails where osno='T7-O'")
        Dim f = CType(OpenIssue(New Issueorder), Issueorder)
        f.txtordersheet.Text = "T7-O"
        f.txtSlipNo.Text = "7722"
        f.txtquality.Text = "Q7" : f.txtdesign.Text = "D7" : f.txtcolor.Text = "Red" : f.txtsize.Text = "5x8" : f.txtshape.Text = "Rect"
        ' The weight box is blank. Everything else matches the passing save above.
        f.txtqunt.Text = "2" : f.txttno.Text = "1" : f.strtbal.Text = "11" : f.endbal.Text = "12" : f.txtweight.Text = ""
        Run(Sub() Fire(f.btnsav, "Click"), DialogResult.Yes)
        ' Only the order sheet is checked, and it gains no T7-O row.
        Assert.Equal(0, Sql("select * from ordersheet where osno='T7-O'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletesAnIssuedLineOnlyWhileNothingIsReceived()
        MakeOrder("T7-D")
        MakeSlip("T7-D", "7704")
        ' One piece of the slip is received, so the delete must refuse.
        Sql("insert into recieved (id, osno, slipno, tno, ddat, quantity) values ('W7', 'T7-D', '7704', '1', '10/06/2026', 1)")
        Dim f = OpenEditPanel("7704")
        Assert.True(f.Panel19.Visible)
        ' The delete asks for confirmation. Even after Yes, it is stopped by the receipt.
        Run(Sub() Fire(f.btnPdelete, "Click"), DialogResult.Yes)
        Assert.Contains(Said, Function(s) s.Contains("Carpet Already Received"))
        Assert.Equal(1, Sql("select * from issueorder where slipno='7704'").Rows.Count)
        ' Once the receipt is gone, the same delete goes through.
        Sql("delete from recieved where osno='T7-D'")
        Run(Sub() Fire(f.btnPdelete, "Click"), DialogResult.Yes)
        Assert.Equal(0, Sql("select * from issueorder where slipno='7704'").Rows.Count)
        Assert.Equal(0, Sql("select * from isudetails where slipno='7704'").Rows.Count)
        ' The issued counts fall from 4 to 0.
        Assert.Equal(0.0, Sql("select isueqnty from sheetdetails where osno='T7-D'").Rows(0)(0))
        Assert.Equal(0.0, Sql("select issueqnty from ordersheet where osno='T7-D'").Rows(0)(0))
        f.Close()
    End Sub

    ' Piece-rated slip: the weaving rate is matched on the size too.
    <Fact>
    Public Sub PrintsTheJobSlipWithItsMaterialRequirement()
        MakeOrder("T7-P")
        Sql("delete from issueorder where slipno='7703'")
        ' The unit 'P' is passed to MakeSlip for the piece-rated slip.
        MakeSlip("T7-P", "7703", "P")
        Sql("delete from materialsetting2 where quality='Q7'")
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, lentype, color, make_color, wastage) values ('Q7', 'D7', 'Wool', 'Wool 7s', 2, 'Sq.Yrd', 'Red', 'Red', 0.1)")
        Dim f = OpenIssue()
        Fire(f.btnPrint, "Click")
        f.cmbchallan.Text = "7703"
        ' Button12 prints through the default instance of frmVendorOrdersheetIssueOrder2, and the
        ' test reads its data sources directly.
        Fire(f.Button12, "Click")
        Dim p = My.Forms.frmVendorOrdersheetIssueOrder2
        Dim rows = CType(p.repVendorOrderSheetBindingSource.DataSource, List(Of repVendorOrderSheet))
        ' The person name starts with the weaver id and the slip text carries a prefix.
        ' IssueQuality holds the bale range 1 - 4, the quantity is 4 and the rate is the slip
        ' line's 25.
        Assert.Equal("W7|Job Order No.: 7703|1 - 4|4|25", rows(0).PersonName.Split(" "c)(0) & "|" & rows(0).SlipNo & "|" & rows(0).IssueQuality & "|" & rows(0).IssueQuantity & "|" & rows(0).Rate)
        Dim mats = CType(p.repMaterialRequirementBindingSource.DataSource, List(Of repMaterialRequirement))
        Assert.Equal("Wool 7s", mats(0).SubMaterial)
        ' The report viewer holds a grid named repVendorOrderSheet with one row for the slip's one
        ' line.
        Assert.Equal(1, CType(p.ReportViewer1.Controls("repVendorOrderSheet"), DataGridView).Rows.Count)
        p.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub IssueOrderPrintFromTheMainWindowShowsTheSlip()
        MakeOrder("T7-R")
        Sql("delete from issueorder where slipno='7708'")
        MakeSlip("T7-R", "7708")
        ' prntt is 1 only while the form is shown, which opens it with its print panel. It is
        ' reset to 0 before any other form can read it.
        prntt = 1
        My.Forms.Issuorder_Prnt.Show()
        prntt = 0
        Dim f = My.Forms.Issuorder_Prnt
        Assert.True(f.panelprint.Visible)
        f.cmbchallan.Text = "7708"
        f.chkprntdgn.Checked = True
        Fire(f.Button12, "Click")
        ' Single requires that exactly one DesignWisePrint is open.
        Dim d = Application.OpenForms.OfType(Of DesignWisePrint).Single()
        Dim g = CType(d.ReportViewer1.Controls(0), DataGridView)
        ' The grid row gives design, quality, colour, size and the 4 pieces.
        Assert.Equal("D7|Q7|Red|5x8|4", String.Join("|", CType(g.Rows(0).DataBoundItem, DataRowView).Row.ItemArray))
        d.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub ExcelJobSlipIsWritten()
        MakeOrder("T7-X")
        Sql("delete from issueorder where slipno='7709'")
        MakeSlip("T7-X", "7709")
        Dim f = OpenIssue()
        f.txtSlipNo.Text = "7709"
        ' One second of slack allows for the file time's precision.
        Dim before = Date.Now.AddSeconds(-1)
        ' printfinIssueOrder is called directly, without going through a button.
        f.printfinIssueOrder()
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        ' Single requires exactly one report file written since then. The prefix starts with a
        ' space.
        Dim file = New DirectoryInfo(dir).GetFiles(" Issuorder_report-_*").Where(Function(x) x.LastWriteTime >= before).Single()
        Dim text = IO.File.ReadAllText(file.FullName)
        Assert.Contains(" 7709", text)
        Assert.Contains("Order No: T7-X", text)
        f.Close()
    End Sub

    ' Lines read from the order sheet (RadioButton6): the yarn is looked up by the line's colour.
    <Fact>
    Public Sub ExcelJobSlipFromTheOrderSheetListsTheYarnRequired()
        MakeOrder("T7-Y")
        Sql("delete from issueorder where slipno='7727'")
        MakeSlip("T7-Y", "7727")
        Sql("delete from materialsetting2 where quality='Q7'")
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, lentype, color, make_color, wastage) values ('Q7', 'D7', 'Wool', 'Wool 7s', 2, 'Sq.Yrd', 'Red', 'Red', 0.1)")
        Dim f = OpenIssue()
        f.txtSlipNo.Text = "7727"
        ' RadioButton6 reads the lines from the order sheet.
        f.RadioButton6.Checked = True
        Dim before = Date.Now.AddSeconds(-1)
        f.printfinIssueOrder()
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        Dim file = New DirectoryInfo(dir).GetFiles(" Issuorder_report-_*").Where(Function(x) x.LastWriteTime >= before).Single()
        ' The yarn row for Red is found by the line's colour.
        Assert.Contains(" Wool" & vbTab & " Wool 7s", IO.File.ReadAllText(file.FullName))
        f.Close()
    End Sub

    ' Layout without colours (CheckBox7 clear): the Total row sums the Req.Qty column.
    <Fact>
    Public Sub ExcelJobSlipTotalsTheYarnRequired()
        MakeOrder("T7-3")
        Sql("delete from issueorder where slipno='7730'")
        MakeSlip("T7-3", "7730")
        Sql("delete from materialsetting2 where quality='Q7'")
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, lentype, color, make_color, wastage) values ('Q7', 'D7', 'Wool', 'Wool 7s', 2, 'Sq.Yrd', 'Red', 'Red', 0.1)")
        Dim f = OpenIssue()
        f.txtSlipNo.Text = "7730"
        Dim before = Date.Now.AddSeconds(-1)
        f.printfinIssueOrder()
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        Dim file = New DirectoryInfo(dir).GetFiles(" Issuorder_report-_*").Where(Function(x) x.LastWriteTime >= before).Single()
        ' The Total row starts on a new line with an empty first cell. 320 is 4 pieces times 40 sq
        ' ft for 5x8 times 2.
        Assert.Contains(vbLf & vbTab & "Total" & vbTab & "320" & vbTab, IO.File.ReadAllText(file.FullName))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowsTheContractorsWithTheMostProduction()
        MakeOrder("T7-M")
        Sql("delete from issueorder where slipno='7710'")
        MakeSlip("T7-M", "7710")
        Dim f = OpenIssue()
        ' CheckBox6 lists the contractors with their production in ListView1.
        f.CheckBox6.Checked = True
        Dim w7 = f.ListView1.Items.Cast(Of ListViewItem).Single(Function(x) x.Text = "W7")
        ' At least 4 is expected because W7 may also hold pieces left by other tests.
        Assert.True(CInt(w7.SubItems(1).Text) >= 4)
        f.Close()
    End Sub

    <Fact>
    Public Sub OpensTheFormsItNavigatesTo()
        Start()
        Dim f = OpenIssue()
        Dim opened As New List(Of String)
        Dim note As Action(Of Form) = Sub(d)
                                          ' Only forms from the application's own assembly are
                                          ' recorded. Every dialog is answered Yes.
                                          If d.GetType().Assembly Is GetType(Issueorder2).Assembly Then opened.Add(d.GetType().Name)
                                          d.DialogResult = DialogResult.Yes
                                      End Sub
        Run(Sub() Fire(f.Button3, "Click"), , note)
        Run(Sub() Fire(f.Button7, "Click"), , note)
        ' Ticking CheckBox9 opens Issueorder, just as the two buttons open their forms.
        Run(Sub() f.CheckBox9.Checked = True, , note)
        ' The order matters: issueorderReport comes from Button3, Issuematerial2 from Button7 and
        ' Issueorder from CheckBox9.
        Assert.Equal({"issueorderReport", "Issuematerial2", "Issueorder"}, opened.ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub ContractorBalanceByWeaverOrderAndByOrderAlone()
        MakeOrder("T7-B")
        Sql("delete from issueorder where slipno in ('7711', '7712')")
        MakeSlip("T7-B", "7711")
        ' W7b takes another 2 pieces of the same order on slip 7712.
        Sql("insert into issueorder values ('W7b', 'T7-B', '02/06/2026', 2, '1', '7712', 'F', '5', '6', '10/06/2026', '5x8', '5x8', 'Weaving', 0, 0)")
        ' One piece of slip 7711 is received with a weight of 8.
        Sql("insert into recieved (id, osno, slipno, tno, ddat, quantity, weight) values ('W7', 'T7-B', '7711', '1', '10/06/2026', 1, 8)")
        Dim f As New issueorderReport
        ' Firing Load fills the report form without showing it. The form is disposed at the end.
        Fire(f, "Load")
        f.txtId.Text = "W7"
        f.txtOrder.Text = "T7-B"
        Fire(f.Button3, "Click")
        Dim row = Function(i As Integer) String.Join("|", f.list.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        ' By weaver and order, this shows W7's 4 issued, 1 received, 3 due and the weight 8.
        Assert.Equal("T7-B|D7|Red|5x8|Q7|14.86|4|1|3|8|2.15", row(0))
        f.txtId.Text = ""
        Fire(f.Button3, "Click")
        ' With the weaver cleared, both weavers count: 6 issued, 1 received and 5 due.
        Assert.Equal("T7-B|D7|Red|5x8|Q7|22.30|6|1|5|8|2.15", row(0))
        ' The third row is the total row. Its area of 22.30 for 6 pieces differs from the 22.32 of
        ' the slip and weaver balances.
        Assert.Equal("||||Total: |22.30|6|1|5|8|2.15", row(2))
        f.Dispose()
    End Sub

    ' Lot 2 of the slip has no order sheet line (issued without one) and comes first.
    <Fact>
    Public Sub ContractorBalanceListsTheLotsAfterALotWithoutItsOrderSheetLine()
        MakeOrder("T7-Q")
        Sql("delete from issueorder where slipno='7724'")
        Sql("insert into issueorder values ('W7', 'T7-Q', '01/06/2026', 3, '2', '7724', 'F', '5', '7', '10/06/2026', '4x6', '4x6', 'Weaving', 0, 0)")
        MakeSlip("T7-Q", "7724")
        Dim f As New issueorderReport
        Fire(f, "Load")
        f.txtId.Text = "W7"
        f.txtOrder.Text = "T7-Q"
        Fire(f.Button3, "Click")
        ' Only the first four columns are compared.
        Dim rows = Function(l As ListView) l.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(c) c.Text))).ToArray()
        Assert.Equal("T7-Q|D7|Red|5x8", rows(f.list)(0))
        ' ListView1 lists both lots. Lot 2 has blanks where the sheet line would give quality,
        ' design and colour.
        Assert.Equal({"|||4x6", "Q7|D7|Red|5x8"}, rows(f.ListView1))
        f.txtId.Text = ""
        Fire(f.Button3, "Click")
        Assert.Equal({"T7-Q|||4x6", "T7-Q|D7|Red|5x8"}, rows(f.list).Take(2).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ContractorBalancePrintsToExcel()
        MakeOrder("T7-E")
        Sql("delete from issueorder where slipno='7713'")
        MakeSlip("T7-E", "7713")
        Dim f As New issueorderReport
        Fire(f, "Load")
        f.txtId.Text = "W7"
        f.txtOrder.Text = "T7-E"
        Fire(f.Button3, "Click")
        Dim before = Date.Now.AddSeconds(-1)
        ' Button1 writes the listed balance to a file starting "Issue _ Receive".
        Fire(f.Button1, "Click")
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        Dim file = New DirectoryInfo(dir).GetFiles("Issue _ Receive*").Where(Function(x) x.LastWriteTime >= before).Single()
        Assert.Contains("T7-E" & vbTab & "D7" & vbTab & "Red" & vbTab & "5x8" & vbTab & "Q7", IO.File.ReadAllText(file.FullName))
        f.Dispose()
    End Sub

    ' Slip 7726 holds one line of order T7-J and then one of order T7-K.
    <Fact>
    Public Sub SlipBalanceListsEveryOrderOnTheSlip()
        MakeOrder("T7-J")
        MakeOrder("T7-K")
        Sql("delete from issueorder where slipno='7726'")
        MakeSlip("T7-J", "7726")
        MakeSlip("T7-K", "7726")
        Dim f As New issueorderReport
        Fire(f, "Load")
        f.txtId.Text = "W7"
        f.cmbSlip.Text = "7726"
        Fire(f.Button3, "Click")
        ' Both orders on the slip are listed, followed by two rows with an empty first column.
        Assert.Equal({"T7-J", "T7-K", "", ""}, f.list.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray())
        f.Dispose()
    End Sub

    ' Slip 7728 holds first a lot of order T7-F without its order sheet line, then a line of order T7-T.
    <Fact>
    Public Sub SlipBalanceListsTheLinesAfterALotWithoutItsOrderSheetLine()
        MakeOrder("T7-F")
        MakeOrder("T7-T")
        Sql("delete from issueorder where slipno='7728'")
        Sql("insert into issueorder values ('W7', 'T7-F', '01/06/2026', 3, '2', '7728', 'F', '5', '7', '10/06/2026', '4x6', '4x6', 'Weaving', 0, 0)")
        MakeSlip("T7-T", "7728")
        Dim f As New issueorderReport
        Fire(f, "Load")
        f.txtId.Text = "W7"
        f.cmbSlip.Text = "7728"
        Fire(f.Button3, "Click")
        ' The T7-T line is still listed after the lot with no sheet line: 4 issued, 0 received, 4
        ' due.
        Assert.Equal("T7-T|D7|Red|5x8|Q7|14.88|4|0|4|0|0", String.Join("|", f.list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text)))
        f.Dispose()
    End Sub

    ' Weaver W74: slip 7731 holds first a lot of order T7-4 without its order sheet line, then a line of the same order.
    <Fact>
    Public Sub WeaverBalanceListsTheLinesAfterALotWithoutItsOrderSheetLine()
        MakeOrder("T7-4")
        Sql("delete from issueorder where slipno='7731'")
        ' The lot is written straight to weaver W74.
        Sql("insert into issueorder values ('W74', 'T7-4', '01/06/2026', 3, '2', '7731', 'F', '5', '7', '10/06/2026', '4x6', '4x6', 'Weaving', 0, 0)")
        MakeSlip("T7-4", "7731")
        ' MakeSlip wrote the line for W7. This update moves every row of slip 7731 to W74.
        Sql("update issueorder set id='W74' where slipno='7731'")
        Dim f As New issueorderReport
        Fire(f, "Load")
        f.txtId.Text = "W74"
        Fire(f.Button3, "Click")
        Dim rows = f.list.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
        ' The lot with no sheet line gives no row. Only the line, a blank row and the total are
        ' listed.
        Assert.Equal({"7731|D7|Red|5x8|Q7|14.88|4|0|4|0|0", "||||||||||", "||||Total: |14.88|4|0|4|0|0"}, rows)
        f.Dispose()
    End Sub

    ' Weaver W75 has bales 1-4 of order T7-5 on slip 7732 and, due later on the same slip, 2 more pieces of the
    ' line whose bale box was cleared in the edit panel; weaver W76 has slip 7734 of order T7-6.
    <Fact>
    Public Sub WeaverBalanceOfAnotherWeaverShowsAfterALineWithoutBales()
        MakeOrder("T7-5")
        MakeOrder("T7-6")
        Sql("delete from issueorder where slipno in ('7732', '7734')")
        MakeSlip("T7-5", "7732")
        ' This second row of slip 7732 has blank start and end bales.
        Sql("insert into issueorder values ('W75', 'T7-5', '01/06/2026', 2, '1', '7732', 'F', '', '', '20/06/2026', '5x8', '5x8', 'Weaving', 0, 0)")
        MakeSlip("T7-6", "7734")
        ' The update matches both rows of slip 7732.
        Sql("update issueorder set id='W75' where slipno='7732'")
        Sql("update issueorder set id='W76' where slipno='7734'")
        Dim f As New issueorderReport
        Fire(f, "Load")
        Dim w76 = Function()
                      ' The slip box is cleared first, so the filter from W75's run does not carry
                      ' over to W76.
                      f.cmbSlip.Text = ""
                      f.txtId.Text = "W76"
                      Fire(f.Button3, "Click")
                      Return String.Join("|", f.list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))
                  End Function
        ' The blank end bale stops W75's slip and weaver reports; each says so rather than totalling part of it.
        Dim shown = Said.Count
        f.txtId.Text = "W75"
        f.cmbSlip.Text = "7732"
        Run(Sub() Fire(f.Button3, "Click"))
        ' Each stopped report adds exactly one message.
        Assert.Equal(shown + 1, Said.Count)
        ' After W75's report is stopped, W76's report still shows its slip correctly.
        Assert.Equal("7734|D7|Red|5x8|Q7|14.88|4|0|4|0|0", w76())
        f.txtId.Text = "W75"
        Run(Sub() Fire(f.Button3, "Click"))
        Assert.Equal(shown + 2, Said.Count)
        Assert.Equal("7734|D7|Red|5x8|Q7|14.88|4|0|4|0|0", w76())
        f.txtId.Text = "W75"
        ' The order filter is tried as well. W76's report must still come out the same afterwards.
        f.txtOrder.Text = "T7-5"
        Fire(f.Button3, "Click")
        f.txtOrder.Text = ""
        Assert.Equal("7734|D7|Red|5x8|Q7|14.88|4|0|4|0|0", w76())
        f.Dispose()
    End Sub

    ' Weaver W77 has 4 pieces of line 1 of order T7-7 on slip 7735 and 2 more of it on slip 7736, one received.
    <Fact>
    Public Sub WeaverBalanceCountsEachSlipOfALineOnItsOwnRow()
        MakeOrder("T7-7")
        Sql("delete from issueorder where slipno in ('7735', '7736')")
        MakeSlip("T7-7", "7735")
        ' A second slip, 7736, issues 2 more pieces of the same line, bales 5 to 6.
        Sql("insert into issueorder values ('W77', 'T7-7', '02/06/2026', 2, '1', '7736', 'F', '5', '6', '10/06/2026', '5x8', '5x8', 'Weaving', 0, 0)")
        Sql("insert into recieved (id, osno, slipno, tno, ddat, quantity) values ('W77', 'T7-7', '7736', '1', '10/06/2026', 1)")
        Sql("update issueorder set id='W77' where slipno='7735'")
        Dim f As New issueorderReport
        Fire(f, "Load")
        f.txtId.Text = "W77"
        Fire(f.Button3, "Click")
        ' Only the first nine columns are compared.
        Dim rows = f.list.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(9).Select(Function(c) c.Text))).ToArray()
        ' Each slip gets its own row. 7736 has 2 issued, 1 received and 1 due, and the total row
        ' adds both slips to 6, 1 and 5.
        Assert.Equal({"7735|D7|Red|5x8|Q7|14.88|4|0|4", "7736|D7|Red|5x8|Q7|7.44|2|1|1", "||||||||", "||||Total: |22.32|6|1|5"}, rows)
        f.Dispose()
    End Sub
End Class
