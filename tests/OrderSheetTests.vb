Imports System.IO

''' <summary>Buyer order sheet, costing, carpet finder and map reports.</summary>
Public Class OrderSheetTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Start runs before every test, not
    ''' once for the class.
    ''' </summary>
    Public Sub New()
        Start()
    End Sub

    ''' <summary>
    ''' Shared base folder for the Excel reports, the buyer order template and other files the forms
    ''' read and write.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Application.StartupPath & "/Common Files/"

    ' Rows of the newest Excel file in XL_report whose name starts with prefix, as tab-split cells;
    ' item r is sheet row r (item 0 is the sheet name line).
    Private Function Report(prefix As String) As List(Of String())
        ' Picks the most recently written file whose name matches the prefix, so a report written
        ' during the current test wins over older ones. LINQ Last throws if no file matches, and
        ' that fails the test.
        Dim f = New DirectoryInfo(Dir & "XL_report").GetFiles(prefix & "*").OrderBy(Function(x) x.LastWriteTime).Last()
        ' Reads the file as plain text and splits each line on tabs, so a cell index is its column
        ' on that sheet row.
        Return File.ReadAllLines(f.FullName).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
    End Function

    ' Order T5OS with lines 1 (5x8 feet, 2 pcs, rate 10) and 2 (3 pcs); buyer T5B; nothing issued.
    Private Sub Order(osno As String)
        ' Clears the order number from all five tables first, so leftovers from an earlier run
        ' cannot add rows or totals.
        For Each t In {"ordersheet", "sheetdetails", "orderoptions", "ordrstruction", "issueorder"}
            Sql("delete from " & t & " where osno=@p0", osno)
        Next
        ' Recreates buyer T5B from scratch. Every order built here uses it, and the buyer lookups
        ' expect the name T5 Rugs.
        Sql("delete from buyer where bcode='T5B'")
        Sql("insert into buyer values ('T5B','T5 Rugs','Main St','Bhadohi','UP','India','111','','999','')")
        ' Header total quantity 5 is the sum of the two lines below (2 + 3).
        Sql("insert into ordersheet values (@p0,'01/04/2026','T5B',5,0,'F','77','1','5','30/06/2026','01/04/2026','30/06/2026','0')", osno)
        Sql("insert into sheetdetails values (@p0,'5x8','T5D','Rect','Red',2,'r1',0,1,'1','2','F','1.5',0,'T5Q','10')", osno)
        Sql("insert into sheetdetails values (@p0,'4x6','T5D','Rect','Blue',3,'r2',0,2,'3','5','F','1.0',0,'T5Q','12')", osno)
    End Sub

    ''' <summary>
    ''' Fills every item field of the sheet and clicks Button1, which adds one row to the list. The
    ''' answer argument is passed to Run as the reply to any dialog the click raises.
    ''' </summary>
    Private Sub Line(f As ordersheet, design As String, qty As String, Optional answer As DialogResult = DialogResult.OK)
        f.txtquality.Text = "T5Q" : f.txtdesign.Text = design : f.txtcolor.Text = "Red"
        f.txtsize.Text = "5x8" : f.txtshape.Text = "Rect" : f.txtquantity.Text = qty
        f.txtRate.Text = "10" : f.txtweight.Text = "1.5" : f.txthsn.Text = "T5HSN" : f.txtply.Text = "3"
        ' OK is the default reply, which accepts the line. Callers pass Yes when they expect a
        ' validation prompt.
        Run(Sub() Fire(f.Button1, "Click"), answer)
    End Sub

    <Fact>
    Public Sub AddLinesByHandAndSaveNewOrder()
        Order("T5OS1")
        ' Order leaves buyer T5B in place, but the header and detail rows are removed so the form
        ' saves a brand-new sheet. The collection rows are removed so the ply check below reads
        ' only this run.
        Sql("delete from ordersheet where osno='T5OS1'")
        Sql("delete from sheetdetails where osno='T5OS1'")
        Sql("delete from collection where collectionno='T5HSN'")
        Dim f As New ordersheet
        f.Show()
        f.txtordersheet.Text = "T5OS1" : f.txtpono.Text = "9001" : f.txtbuyercode.Text = "T5B"
        f.rdFeet.Checked = True
        Line(f, "T5D", "2")
        Line(f, "T5E", "3")
        Assert.Equal(2, f.list.Items.Count)
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Dim h = Sql("select totqnty, len, pono, buyercode from ordersheet where osno='T5OS1'").Rows(0)
        ' Total 5 is the two hand-entered quantities 2 + 3. Length stays F because the feet radio
        ' button was checked.
        Assert.Equal("5|F|9001|T5B", String.Join("|", h.ItemArray))
        Dim d = Sql("select tno, design, quantity, rate, maxissuebale from sheetdetails where osno='T5OS1' order by tno")
        ' Rates are stored with two decimals, so the entered "10" reads back as 10.00.
        Assert.Equal("1|T5D|2|10.00|F", String.Join("|", d.Rows(0).ItemArray))
        Assert.Equal("2|T5E|3|10.00|F", String.Join("|", d.Rows(1).ItemArray))
        ' Saving writes one orderoptions row per line, so two lines give two rows.
        Assert.Equal(2, Sql("select * from orderoptions where osno='T5OS1'").Rows.Count)
        ' The ply value typed for the line ("3") is saved with the collection under the HSN code.
        Assert.Equal("3", Sql("select noofply from collection where collectionno='T5HSN' and design='T5D'").Rows(0)(0))
        ' The saved collection is offered in the pick list of a new sheet.
        f = New ordersheet
        f.Show()
        f.txthsn.Text = "T5HSN"
        ' Raising SelectedIndexChanged on the HSN box fills ListView1 with that collection's saved
        ' items.
        Fire(f.txthsn, "SelectedIndexChanged")
        f.ListView1.Items(0).Selected = True
        ' Clicking a picked collection item copies its design, size, colour and shape back into
        ' the entry fields.
        Fire(f.ListView1, "Click")
        Assert.Equal("T5D|5x8|Red|Rect", f.txtdesign.Text & "|" & f.txtsize.Text & "|" & f.txtcolor.Text & "|" & f.txtshape.Text)
        f.Close()
    End Sub
    <Fact>
    Public Sub NewSheetNumbersBalesAfterTheHighestStoredAndStoresANewBuyerBlank()
        Order("T5OS22")
        Sql("delete from ordersheet where osno='T5OS22'")
        Sql("delete from buyer where bcode='T5NB'")
        Sql("update sheetdetails set endbale='999990' where osno='T5OS22' and tno=1")
        Sql("update sheetdetails set endbale='1' where osno='T5OS22' and tno=2")
        Dim f As New ordersheet
        Try
            f.Show()
            f.txtordersheet.Text = "T5OS22" : f.txtbuyercode.Text = "T5NB"
            f.rdFeet.Checked = True
            Line(f, "T5D", "2")
            ' Quantity 2 after highest bale 999990 gives bales 999991 to 999992 in list column 7.
            Assert.Equal("999991-999992", f.list.Items(0).SubItems(7).Text)
            Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Finally
            ' The details survive after the header was deleted, so they are removed in Finally
            ' even if an assertion fails.
            Sql("delete from sheetdetails where osno='T5OS22'")
        End Try
        ' An unknown buyer code is saved as a new buyer whose name, city and mobile are empty.
        Assert.Equal("T5NB||", String.Join("|", Sql("select bname, city, mobile from buyer where bcode='T5NB'").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub ImportLinesFromBuyersExcelOrder()
        Order("T5OS2")
        Dim bo = Dir & "BO/BO.xls"
        Dim template = File.ReadAllText(bo)
        ' Overwrites the buyer order file with two rows. Each row has a serial number, quantity,
        ' "design colour", buyer design, "size shape" and rate, separated by tabs.
        File.WriteAllText(bo, "[sheet1]" & vbLf & "Buyer Order" & vbLf & vbLf & "S.No" & vbLf &
            "1" & vbTab & "2" & vbTab & "T5D Red" & vbTab & "BD-1" & vbTab & vbTab & "5x8 Rect" & vbTab & vbTab & "12.5" & vbLf &
            "2" & vbTab & "3" & vbTab & "T5E" & vbTab & "BD-2" & vbTab & vbTab & "4x6" & vbTab & vbTab & "9" & vbLf)
        Dim f As New ordersheet
        f.Show()
        f.txtordersheet.Text = "T5OS2b" : f.txtbuyercode.Text = "T5B" : f.txtweight.Text = "2"
        f.ChkorderExel.Checked = True
        Try
            ' Dialogs with a text box are prompts: one mentioning Quality gets T5Q, any other gets
            ' 4. Dialogs without a text box are answered Yes.
            Run(Sub() Fire(f.Button1, "Click"), DialogResult.Yes,
                Sub(d)
                    Dim box = d.Controls.OfType(Of TextBox).FirstOrDefault()
                    If box IsNot Nothing Then box.Text = If(Said.Last().Contains("Quality"), "T5Q", "4")
                    d.DialogResult = If(box Is Nothing, DialogResult.Yes, DialogResult.OK)
                End Sub)
        Finally
            ' Restores the original template even on failure, so later imports read the file as it
            ' was.
            File.WriteAllText(bo, template)
        End Try
        Assert.Equal(2, f.list.Items.Count)
        Dim rows = f.list.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(6).Select(Function(c) c.Text)) & "|" & r.SubItems(10).Text)
        ' "T5D Red" and "5x8 Rect" are split into design/colour and size/shape. Where the second
        ' word is missing, "-" is shown. Quantity comes from the second column, and the rate 12.5
        ' shows as 12.50.
        Assert.Equal({"T5Q|T5D|Red|5x8|Rect|2|12.50", "T5Q|T5E|-|4x6|-|3|9.00"}, rows.ToArray())
        f.Close()
    End Sub
    ' Opens the order the way Show does.
    Private Function Shown(osno As String) As ordersheet
        ' Typing the order number and clicking Button10 loads the header and lines of a saved
        ' order into the form.
        Dim f As New ordersheet
        f.Show()
        f.txtordersheet.Text = osno
        Run(Sub() Fire(f.Button10, "Click"))
        Return f
    End Function

    <Fact>
    Public Sub LoadEditAndUpdateOrder()
        Order("T5OS3")
        Sql("update sheetdetails set isueqnty=1 where osno='T5OS3' and tno=2")
        Dim f = Shown("T5OS3")
        Assert.Equal("T5B|77|Buyer Name : T5 Rugs", f.txtbuyercode.Text & "|" & f.txtpono.Text & "|" & f.lblBuyerName.Text)
        Assert.Equal("2", f.list.Items(1).SubItems(11).Text)
        f.list.Items(1).Selected = True
        ' Double-clicking the selected row loads it into the P-prefixed edit fields.
        Fire(f.list, "DoubleClick")
        f.txtPrate.Text = "15" : f.txtPremarks.Text = "edited"
        Said.Clear()
        Run(Sub() Fire(f.btnPupdate, "Click"))
        ' A normal edit of an issued line is refused with a message, so the new rate and remarks
        ' are not applied.
        Assert.Contains(Said, Function(m) m.Contains("This Order Already Issued"))
        ' Only Qnty lets the issued line in, but not below the quantity already issued.
        Fire(f.list, "DoubleClick")
        ' With only-quantity editing on, the issued line is let in, but quantity 0 is below the 1
        ' already issued and is refused.
        f.chkonlqnt.Checked = True
        f.txtPqnty.Text = "0"
        Run(Sub() Fire(f.btnPupdate, "Click"))
        Assert.Contains(Said, Function(m) m.Contains("You can't change quantity less then '1'"))
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Assert.Equal("r2|12|3", String.Join("|", Sql("select remarks, rate, quantity from sheetdetails where osno='T5OS3' and tno=2").Rows(0).ItemArray))
        Assert.Equal("r1|10", String.Join("|", Sql("select remarks, rate from sheetdetails where osno='T5OS3' and tno=1").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub LineRefusedByValidationAddsNothingToTheTotal()
        Order("T5OS20")
        Dim f = Shown("T5OS20")
        Said.Clear()
        ' An empty design fails validation. Yes answers the warning, and the list keeps its two
        ' loaded rows.
        Line(f, "", "2", DialogResult.Yes)
        Assert.Contains(Said, Function(m) m.Contains("Please Enter Design"))
        Assert.Equal(2, f.list.Items.Count)
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        ' The stored total stays 5, so the refused quantity of 2 was never added.
        Assert.Equal(5.0, Sql("select totqnty from ordersheet where osno='T5OS20'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub RenamedOrderWithAReducedLineMovesItsHeaderToo()
        Order("T5OS21")
        ' Removes any copy under the new number left from an earlier run, so the counts below see
        ' only this rename.
        Sql("delete from ordersheet where osno='T5OS21N'")
        Sql("delete from sheetdetails where osno='T5OS21N'")
        Dim f = Shown("T5OS21")
        f.list.Items(0).Selected = True
        Fire(f.list, "DoubleClick")
        ' The change-number option moves the edited line to the order number typed in TextBox2,
        ' and its quantity is cut from 2 to 1.
        f.Byrcodchng.Checked = True
        f.TextBox2.Text = "T5OS21N"
        f.txtPqnty.Text = "1"
        Run(Sub() Fire(f.btnPupdate, "Click"))
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Assert.Equal(1, Sql("select * from ordersheet where osno='T5OS21N'").Rows.Count)
        Assert.Equal(2, Sql("select * from sheetdetails where osno='T5OS21N'").Rows.Count)
        Assert.Equal(0, Sql("select * from ordersheet where osno='T5OS21'").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteLineUnlessIssued()
        Order("T5OS4")
        Dim f = Shown("T5OS4")
        f.list.Items(0).Selected = True
        ' Button7 deletes the selected line after a Yes confirmation.
        Run(Sub() Fire(f.Button7, "Click"), DialogResult.Yes)
        Assert.Equal("2", Sql("select tno from sheetdetails where osno='T5OS4'").Rows(0)(0).ToString())
        Assert.Equal("3|3", String.Join("|", Sql("select totqnty, endbale from ordersheet where osno='T5OS4'").Rows(0).ItemArray))
        ' Marking the remaining line issued should make the next delete refuse it.
        Sql("update sheetdetails set isueqnty=1 where osno='T5OS4'")
        f = Shown("T5OS4")
        f.list.Items(0).Selected = True
        Said.Clear()
        Run(Sub() Fire(f.Button7, "Click"), DialogResult.Yes)
        Assert.Contains("This is already issued", Said.Last())
        Assert.Equal(1, Sql("select * from sheetdetails where osno='T5OS4'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteLineWithNoLineSelectedDeletesNothing()
        Order("T5OS23")
        Dim f = Shown("T5OS23")
        ' No row is selected, so the delete finds nothing to remove, and the totals stay 5 and 5.
        Run(Sub() Fire(f.Button7, "Click"), DialogResult.Yes)
        Assert.Equal(2, Sql("select * from sheetdetails where osno='T5OS23'").Rows.Count)
        Assert.Equal("5|5", String.Join("|", Sql("select totqnty, endbale from ordersheet where osno='T5OS23'").Rows(0).ItemArray))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteWholeOrder()
        Order("T5OS5")
        ' Extra rows in two more tables check that deleting the order clears them along with the
        ' header and lines.
        Sql("insert into ordrstruction (osno) values ('T5OS5')")
        Sql("insert into orderoptions (osno, tno) values ('T5OS5', '1')")
        Dim f = Shown("T5OS5")
        Run(Sub() Fire(f.Button9, "Click"), DialogResult.Yes)
        For Each t In {"ordersheet", "sheetdetails", "orderoptions", "ordrstruction"}
            Assert.Equal(0, Sql("select * from " & t & " where osno='T5OS5'").Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub AuthoriseOrderOnlyByAdmin()
        Order("T5OS6")
        Sql("delete from users where username like 'T5%'")
        ' One user has role ADMIN and one has USER, so the same button is tried with each role.
        Sql("insert into users values ('T5ADMIN','pw','ADMIN'), ('T5CLERK','pw','USER')")
        Dim f As New ordersheet
        f.Show()
        f.txtordersheet.Text = "T5OS6"
        ' Button16 shows the login fields, and Button17 submits them to authorise the order typed
        ' above.
        Fire(f.Button16, "Click")
        f.txtusername.Text = "T5CLERK" : f.txtpassword.Text = "pw"
        Run(Sub() Fire(f.Button17, "Click"), DialogResult.Yes)
        Assert.Contains("You Are Not Authorized", Said.Last())
        ' The USER login is refused, and the auth flag stays 0.
        Assert.Equal("0", Sql("select auth from ordersheet where osno='T5OS6'").Rows(0)(0))
        f.txtusername.Text = "T5ADMIN"
        Run(Sub() Fire(f.Button17, "Click"), DialogResult.Yes)
        Assert.Equal("1", Sql("select auth from ordersheet where osno='T5OS6'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub BuyerInfoShowsOrdersOfBuyer()
        Order("T5OS7")
        ' Counts every order of buyer T5B, including ones left by other tests, because the form's
        ' summary covers all of them.
        Dim n = Sql("select count(*), sum(totqnty) from ordersheet where buyercode='T5B'").Rows(0)
        Dim f As New ordersheet
        f.Show()
        f.txtbuyercode.Text = "T5B"
        ' Changing the buyer code fills the buyer name label and the ListView2 summary of order
        ' count and total pieces.
        Fire(f.txtbuyercode, "SelectedIndexChanged")
        Assert.Equal("Buyer Name : T5 Rugs", f.lblBuyerName.Text)
        Assert.Equal("No of Order : " & n(0).ToString(), f.ListView2.Items(0).Text)
        Assert.Equal("Total Pcs. of order : " & n(1).ToString(), f.ListView2.Items(1).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintOrderSheetAndMaterialRequirement()
        Order("T5OS8")
        Sql("delete from materialsetting2 where quality='T5Q'")
        ' Material rule for quality T5Q and design T5D, so the requirement report has one material
        ' line to compute.
        Sql("insert into materialsetting2 values ('T5Q','T5D','T5WOOL','W1',0.5,'Sq.Ft','','',0.1,'','')")
        Dim f As New ordersheet
        f.Show()
        Dim need As String = ""
        ' The requirement form opens as a dialog. The handler picks the order, computes, reads the
        ' first result row and closes the form.
        Run(Sub() Fire(f.Button4, "Click"), , Sub(d)
                                                 Dim m = CType(d, Mat_req_forPO)
                                                 m.cmbosno.Text = "T5OS8"
                                                 Fire(m.Button1, "Click")
                                                 need = String.Join("|", m.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))
                                                 d.Close()
                                             End Sub)
        ' The result row holds material, shade and required quantity with three decimals.
        Assert.Equal("T5WOOL|W1|91.200", need)
        Run(Sub() Fire(f.Button3, "Click"), , Sub(d)
                                                 Dim p = CType(d, printOrderSheet)
                                                 p.cmbosno.Text = "T5OS8"
                                                 Fire(p.Button1, "Click")
                                                 d.Close()
                                             End Sub)
        Dim rows = Report("OrderSheet_T5OS8")
        ' Sheet row 4 holds the order number, PO number, and buyer code with name in cells 1, 3
        ' and 5.
        Assert.Equal("T5OS8|77|T5B T5 Rugs", rows(4)(1) & "|" & rows(4)(3) & "|" & rows(4)(5))
        Assert.Equal("2|T5Q|T5D|Blue|4x6|Rect|3|12|3-5|r2", String.Join("|", rows(9)))
        f.Close()
    End Sub

    <Fact>
    Public Sub LaunchersOpenTheirForms()
        Order("T5OS9")
        Dim f As New ordersheet
        f.Show()
        Dim opened As New List(Of String)
        Dim balance As String = ""
        Dim look As Action(Of Form) = Sub(d)
                                          ' Forms from other assemblies, such as message boxes,
                                          ' are answered Yes and skipped. Only the project's own
                                          ' forms are recorded.
                                          If d.GetType().Assembly IsNot GetType(ordersheet).Assembly Then d.DialogResult = DialogResult.Yes : Return
                                          opened.Add(d.GetType().Name)
                                          ' Reads the balance column of the all-orders list for
                                          ' this order. Nothing was issued, so the full 5 pieces
                                          ' remain.
                                          If TypeOf d Is Allorder Then balance = CType(d, Allorder).ListView1.Items.Cast(Of ListViewItem).First(Function(r) r.SubItems(1).Text = "T5OS9").SubItems(5).Text
                                          d.Close()
                                      End Sub
        For Each b In {f.btnCreateCollection, f.Button5, f.Button11, f.Button20}
            Run(Sub() Fire(b, "Click"), , look)
        Next
        ' The four buttons open, in order, the all-orders list, data entry, report mode and setup
        ' mode.
        Assert.Equal({"Allorder", "dataentry", "ReportMode", "setupmode"}, opened.ToArray())
        Assert.Equal("5", balance)
        f.Close()
    End Sub
    <Fact>
    Public Sub DesignImageStoredAndShownFromOrderSheetAndCosting()
        ' A 4x4 PNG in a temp file is enough image data to store and read back.
        Dim png = Path.GetTempFileName()
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        Aq = "T5/Q" : Ad = "T5D" : Ac = "Red"
        ' Removes the stored image for this quality, design and colour first, so a picture shown
        ' later must come from this run.
        File.Delete(GetImageDir() & "T5@Q_T5D_Red.img")
        Dim p As New DesignImage
        p.Show()
        p.TextBox1.Text = png
        ' Button2 stores the picture chosen in TextBox1.
        Run(Sub() Fire(p.Button2, "Click"))
        p.Close()
        Dim shown As New List(Of Boolean)
        Dim look As Action(Of Form) = Sub(d)
                                          ' Records whether the image viewer opened with a picture
                                          ' loaded.
                                          shown.Add(CType(d, DesignImage).PictureBox1.Image IsNot Nothing)
                                          d.Close()
                                      End Sub
        Dim f As New ordersheet
        f.Show()
        f.txtquality.Text = "T5/Q" : f.txtdesign.Text = "T5D" : f.txtcolor.Text = "Red"
        Run(Sub() Fire(f.Button15, "Click"), , look)
        f.Close()
        Dim c As New Ind_Orderdetail
        c.Show()
        c.txtqulty.Text = "T5/Q" : c.txtdesgnno.Text = "T5D" : c.txtcolor.Text = "Red"
        ' The same image is opened from the costing form, and both viewers must show it.
        Run(Sub() Fire(c.Button7, "Click"), , look)
        c.Close()
        Assert.Equal({True, True}, shown.ToArray())
    End Sub

    ' Costing form with wool 2 x 50, stretching 4, other charges 6.
    Private Function Costing(design As String) As Ind_Orderdetail
        ' Removes any costing stored under the design, so save inserts a fresh row instead of
        ' meeting an old one.
        Sql("delete from ccosting where design=@p0", design)
        Dim c As New Ind_Orderdetail
        c.Show()
        c.txtdesgnno.Text = design : c.txtqulty.Text = "T5Q" : c.txtcolor.Text = "Red" : c.txtpono.Text = "77"
        For Each t In {c.txtmap, c.txtwoolenyarn, c.txttar, c.txtsut, c.txttharry, c.txtsilk}
            t.Text = "T5M"
        Next
        c.txtwoolqnty.Text = "2" : c.txtwoolrat.Text = "50" : c.txtstrechngrat.Text = "4" : c.txtothrrat.Text = "6"
        Return c
    End Function

    <Fact>
    Public Sub EnterAndSaveCosting()
        Dim c = Costing("T5CD1")
        ' Wool amount is 2 x 50 = 100. Adding stretching 4 and other charges 6 gives a total of
        ' 110.
        Assert.Equal("100|4|6|110", c.TextBox2.Text & "|" & c.TextBox78.Text & "|" & c.TextBox89.Text & "|" & c.lblamt.Text)
        Run(Sub() Fire(c.Button1, "Click"))
        ' Closes every costing form still open after the save, not only this one.
        For Each f In Application.OpenForms.OfType(Of Ind_Orderdetail).ToList()
            f.Close()
        Next
        Dim r = Sql("select qulty, woolqnty, woolrate, strechg, othchg from ccosting where design='T5CD1'").Rows(0)
        Assert.Equal("T5Q|2|50|4|6", String.Join("|", r.ItemArray))
    End Sub

    <Fact>
    Public Sub LoadUpdateAndPrintCosting()
        Dim c = Costing("T5CD2")
        ' Calls save directly instead of clicking the button, storing the costing before it is
        ' reloaded.
        Run(Sub() c.save())
        c.Close()
        For Each f In Application.OpenForms.OfType(Of Ind_Orderdetail).ToList()
            f.Close()
        Next
        c = New Ind_Orderdetail
        c.Show()
        ' Choosing the saved design reloads its costing and recomputes wool 100 and total 110.
        c.txtdesgnno.SelectedItem = "T5CD2"
        Assert.Equal("T5Q|2|50|100|110", c.txtqulty.Text & "|" & c.txtwoolqnty.Text & "|" & c.txtwoolrat.Text & "|" & c.TextBox2.Text & "|" & c.lblamt.Text)
        c.txtwoolrat.Text = "60"
        ' Button6 updates the stored costing, so only the new wool rate 60 should change.
        Run(Sub() Fire(c.Button6, "Click"))
        Assert.Equal("60", Sql("select woolrate from ccosting where design='T5CD2'").Rows(0)(0))
        Fire(c.Button3, "Click")
        Run(Sub() Fire(c.Button4, "Click"))
        Dim rows = Report("Costing_T5CD2")
        ' The printed wool row is 2 x 60 = 120.00, and the total below becomes 120 + 4 + 6 =
        ' 130.00.
        Assert.Equal("Wool|T5M|2|60|120.00", String.Join("|", rows(9).Take(5)))
        Assert.Equal("Total||||130.00", String.Join("|", rows(24).Take(5)))
        c.Close()
    End Sub

    <Fact>
    Public Sub FindCarpetByCompanyNumberAndExport()
        Order("T5OS12")
        ' Clears the carpet from every stock and finishing table the search reads, so only the
        ' rows inserted here are found.
        For Each t In {"rawstock", "tempstock", "finishedstock", "finishing6", "finishing7"}
            Sql("delete from " & t & " where baleno='T5C1'")
        Next
        Sql("delete from issueorder where osno='T5OS12'")
        Sql("delete from packingdetail where carpetno='T5C1'")
        Sql("insert into rawstock values ('T5OS12','T5C1','T5Q','T5D','5x8','Red','Rect',1,'F','','','05/05/2026','1')")
        Sql("insert into issueorder (id, osno, dat, quantity, tno, slipno) values ('T5W','T5OS12','02/04/2026',2,'1','S5')")
        Sql("insert into packingdetail (baleno, carpetno, packinglistno) values ('PB5','T5C1','INV5')")
        Sql("insert into finishing7 (osno, id, baleno, instock) values ('T5OS12','T5FIN','T5C1',1)")
        Dim f As New Find_Carpet_Info
        f.Show()
        f.txtcrpno.Text = "T5C1"
        Run(Sub() Fire(f.Button1, "Click"))
        Dim row = f.list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text)
        ' Stages with no row show "---". The finishing7 row gives the stage name Repair.
        Assert.Equal("T5OS12|T5C1|T5Q|T5D|Red|5x8|T5W|02/04/2026|S5|05/05/2026|---|---|PB5|INV5|T5FIN|Repair", String.Join("|", row))
        Run(Sub() Fire(f.Button6, "Click"))
        ' The export button writes the same row to sheet row 6 of the report.
        Assert.Equal(String.Join("|", row), String.Join("|", Report("Print_Findcarp.no")(6)))
        ' With the shared connection closed, the stock lookup fails and no row is added.
        con.Close()
        Try
            Run(Sub() Fire(f.Button1, "Click"), DialogResult.Yes)
        Finally
            ' Reopened in Finally, so the tests that follow still have a working connection.
            con.Open()
        End Try
        Assert.Equal(1, f.list.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub FindCarpetByBuyerNumber()
        Order("T5OS13")
        Sql("delete from recieved where baleno='T5E1'")
        Sql("delete from finishing5 where baleno='T5E1'")
        Sql("insert into issueorder (id, osno, dat, quantity, tno, slipno, startbale, endbale) values ('T5W','T5OS13','02/04/2026',1,'2','S6','T5BC1','T5E1')")
        Sql("insert into recieved (osno, baleno, recdate) values ('T5OS13','T5E1','09/05/2026')")
        Dim f As New Find_Carpet_Info
        f.Show()
        f.RadioButton1.Checked = True
        f.txtcrpno.Text = "T5BC1"
        Run(Sub() Fire(f.Button1, "Click"))
        Dim row = f.list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text)
        Assert.Equal("T5OS13|T5E1/T5BC1|T5Q|T5D|Blue|4x6|T5W|02/04/2026|S6|09/05/2026|---|---|---|---|---|---", String.Join("|", row))
        ' With the shared connection closed, the issue order lookup fails and the carpet is not found.
        con.Close()
        Try
            Run(Sub() Fire(f.Button1, "Click"))
        Finally
            con.Open()
        End Try
        Assert.Equal(1, f.list.Items.Count)
        ' When the issue lookup fails, the form reports the carpet as not found and keeps its
        ' earlier row.
        Assert.Contains("Carpet No Not Found.", Said.Last())
        ' A carpet in finishing5 shows the stage name the company number search gives that table.
        Sql("insert into finishing5 (osno, id, baleno, instock) values ('T5OS13','T5FIN','T5E1',1)")
        Run(Sub() Fire(f.Button1, "Click"))
        ' With a finishing5 row for the end bale, the new row shows that finishing id and the
        ' stage name Color Cut.
        Assert.Equal("T5FIN|Color Cut", f.list.Items(1).SubItems(14).Text & "|" & f.list.Items(1).SubItems(15).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FindCarpetByBuyerNumberShowsEachMatchingIssueOnItsOwnRow()
        Order("T5OS14")
        Sql("delete from recieved where baleno in ('T5E2','T5E3')")
        ' Two issues share start bale T5BC2 but differ in end bale, slip and order line.
        Sql("insert into issueorder (id, osno, dat, quantity, tno, slipno, startbale, endbale) values ('T5W','T5OS14','02/04/2026',1,'1','S7','T5BC2','T5E2')")
        Sql("insert into issueorder (id, osno, dat, quantity, tno, slipno, startbale, endbale) values ('T5W2','T5OS14','03/04/2026',1,'2','S8','T5BC2','T5E3')")
        Dim f As New Find_Carpet_Info
        f.Show()
        f.RadioButton1.Checked = True
        f.txtcrpno.Text = "T5BC2"
        Run(Sub() Fire(f.Button1, "Click"))
        Dim rows = f.list.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))).ToList()
        ' Each matching issue is listed as its own row, and the two expected rows differ in
        ' length.
        Assert.Equal({"T5OS14|T5E2/T5BC2|T5Q|T5D|Red|5x8|T5W|02/04/2026|S7|---",
                      "T5OS14|T5E3/T5BC2|T5Q|T5D|Blue|4x6|T5W2|03/04/2026|S8|---|---|---|---|---|---|---"}, rows)
        f.Close()
    End Sub

    ' Two pieces issued on slip T5S11 (order T5OS11, line 1); the first has map T5M1.
    Private Function MapReport() As Order_and_Material_Report
        Order("T5OS11")
        Sql("delete from contractor where cid='T5W'")
        Sql("delete from mapno where id='T5W'")
        Sql("delete from isucancel where cid='T5W'")
        Sql("delete from isumaterialreq where id='T5W'")
        Sql("insert into contractor (cid, nam) values ('T5W','T5 Weaver')")
        Sql("insert into issueorder (id, osno, dat, quantity, tno, slipno, len, paymode) values ('T5W','T5OS11','10/04/2026',2,'1','T5S11','F','5x8')")
        Sql("insert into mapno values ('10/04/2026','T5S11','T5W','T5M1','T5Q','T5D','Red','5x8','1')")
        Dim r As New Order_and_Material_Report
        r.Show()
        r.osno.Text = "T5OS11"
        r.RadioButton6.Checked = True
        ' The date range covers the issue date 10/04/2026.
        r.datfrom.Value = New Date(2026, 4, 1) : r.datto.Value = New Date(2026, 4, 30)
        Return r
    End Function

    <Fact>
    Public Sub MapIssuedAndNotIssuedReports()
        Dim r = MapReport()
        Run(Sub() Fire(r.Button12, "Click"))
        ' The report file name starts with a space, and the prefix matches it.
        Dim rows = Report(" Order_Material_Report")
        ' Sheet row 6 is the piece with map T5M1. Its area 40.00 is the 5 x 8 feet size of one
        ' piece.
        Assert.Equal("T5 Weaver|T5S11|10/04/2026| T5Q| T5D|Red|5x8|1|40.00|T5OS11|T5B|T5M1", String.Join("|", rows(6).Take(12)))
        ' Sheet row 7 is the second piece, with the same area and order but an empty map cell.
        Assert.Equal("1|40.00|T5OS11|T5B|", String.Join("|", rows(7).Skip(7).Take(5)))
        r.CheckBox3.Checked = True
        Run(Sub() Fire(r.Button12, "Click"))
        rows = Report(" Order_Material_Report")
        Assert.Equal("T5 Weaver|T5S11|10/04/2026| T5Q| T5D|Red|5x8|1|40.00|T5OS11|T5B|", String.Join("|", rows(6).Take(12)))
        ' With the not-issued option checked, only the piece without a map is listed, so the sheet
        ' ends at row 6.
        Assert.Equal(6, rows.Count - 1)
        r.Close()
    End Sub

    <Fact>
    Public Sub ReturnedOrdersReportAndDataTransfer()
        Dim r = MapReport()
        ' Slip T5S12 is returned with code R for 2 pieces. Its two material rows add up to 1.5 + 2
        ' = 3.5.
        Sql("insert into isucancel values ('T5W','T5W','T5S12','2','1','SUB1','','F','5x8','T5OS11','12/04/2026','R')")
        Sql("insert into isumaterialreq values ('T5W','T5OS11','T5S12','HS KATI 60C','',1.5), ('T5W','T5OS11','T5S12','HS KATI 60C','',2)")
        Sql("insert into mapno values ('12/04/2026','T5S12','T5W','T5M2','T5Q','T5D','Red','5x8','1')")
        r.CheckBox1.Checked = True
        Run(Sub() Fire(r.Button12, "Click"))
        Dim rows = Report(" Order_Material_Report")
        ' Two pieces of 5 x 8 give 80.00. The slip and return code are joined as "T5S12 / R", and
        ' material quantities are summed to 3.5.
        Assert.Equal("T5 Weaver|T5S12 / R|12/04/2026| T5Q| T5D|Red|5x8|2|80.00|SUB1|SUB1|T5B|3.5", String.Join("|", rows(6).Take(13)))
        ' The returned slip T5S12 has a map, so column 18 is marked.
        Assert.Equal(" - ", rows(6)(17))
        Dim opened = ""
        ' Button1 opens the data transfer form, and the handler records its type and closes it.
        Run(Sub() Fire(r.Button1, "Click"), , Sub(d)
                                                  opened = d.GetType().Name
                                                  d.Close()
                                              End Sub)
        r.Close()
        Dim t As New test_db_exl
        t.Show()
        ' Exporting the contractor table writes a contractor_ report, which should contain the
        ' weaver inserted by MapReport.
        t.ComboBox1.SelectedItem = "contractor"
        Run(Sub() Fire(t.Button1, "Click"))
        t.Close()
        Assert.Equal("test_db_exl", opened)
        Assert.Contains(Report("contractor_"), Function(x) x(0) = "T5W" AndAlso x(1) = "T5 Weaver")
    End Sub

    <Fact>
    Public Sub MapNotIssuedReportGivesAPieceOfARenamedOrderNoAreaOrBuyerOfThePieceBefore()
        Dim r = MapReport()
        Sql("delete from issueorder where osno='T5OS11R'")
        Sql("insert into issueorder (id, osno, dat, quantity, tno, slipno, len, paymode) values ('T5W','T5OS11R','11/04/2026',1,'1','T5S11R','F','4x6')")
        ' Filters by contractor instead of order number, so pieces of both orders are listed.
        r.osno.Text = "" : r.cmbid.Text = "T5W"
        r.CheckBox3.Checked = True
        Run(Sub() Fire(r.Button12, "Click"))
        Dim rows = Report(" Order_Material_Report").Where(Function(c) c.Length > 1 AndAlso c(1).StartsWith("T5S11"))
        ' The renamed order's piece shows area 0.00 and no buyer. The piece listed before it keeps
        ' 40.00 and buyer T5B.
        Assert.Equal({"T5S11|40.00|T5OS11|T5B", "T5S11R|0.00|T5OS11R|"}, rows.Select(Function(c) String.Join("|", c(1), c(8), c(9), If(c.Length > 10, c(10), ""))).ToArray())
        r.Close()
    End Sub
End Class
