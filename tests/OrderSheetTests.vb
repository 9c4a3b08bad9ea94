Imports System.IO

''' <summary>Buyer order sheet, costing, carpet finder and map reports (issue 5).</summary>
Public Class OrderSheetTests
    Public Sub New()
        Start()
    End Sub

    Private Shared ReadOnly Dir As String = Application.StartupPath & "/Common Files/"

    ' Rows of the newest Excel file in XL_report whose name starts with prefix, as tab-split cells;
    ' item r is sheet row r (item 0 is the sheet name line).
    Private Function Report(prefix As String) As List(Of String())
        Dim f = New DirectoryInfo(Dir & "XL_report").GetFiles(prefix & "*").OrderBy(Function(x) x.LastWriteTime).Last()
        Return File.ReadAllLines(f.FullName).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
    End Function

    ' Order T5OS with lines 1 (5x8 feet, 2 pcs, rate 10) and 2 (3 pcs); buyer T5B; nothing issued.
    Private Sub Order(osno As String)
        For Each t In {"ordersheet", "sheetdetails", "orderoptions", "ordrstruction", "issueorder"}
            Sql("delete from " & t & " where osno=@p0", osno)
        Next
        Sql("delete from buyer where bcode='T5B'")
        Sql("insert into buyer values ('T5B','T5 Rugs','Main St','Bhadohi','UP','India','111','','999','')")
        Sql("insert into ordersheet values (@p0,'01/04/2026','T5B',5,0,'F','77','1','5','30/06/2026','01/04/2026','30/06/2026','0')", osno)
        Sql("insert into sheetdetails values (@p0,'5x8','T5D','Rect','Red',2,'r1',0,1,'1','2','F','1.5',0,'T5Q','10')", osno)
        Sql("insert into sheetdetails values (@p0,'4x6','T5D','Rect','Blue',3,'r2',0,2,'3','5','F','1.0',0,'T5Q','12')", osno)
    End Sub

    Private Sub Line(f As ordersheet, design As String, qty As String)
        f.txtquality.Text = "T5Q" : f.txtdesign.Text = design : f.txtcolor.Text = "Red"
        f.txtsize.Text = "5x8" : f.txtshape.Text = "Rect" : f.txtquantity.Text = qty
        f.txtRate.Text = "10" : f.txtweight.Text = "1.5" : f.txthsn.Text = "T5HSN" : f.txtply.Text = "3"
        Run(Sub() Fire(f.Button1, "Click"))
    End Sub

    <Fact>
    Public Sub AddLinesByHandAndSaveNewOrder()
        Order("T5OS1")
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
        Assert.Equal("5|F|9001|T5B", String.Join("|", h.ItemArray))
        Dim d = Sql("select tno, design, quantity, rate, maxissuebale from sheetdetails where osno='T5OS1' order by tno")
        Assert.Equal("1|T5D|2|10.00|F", String.Join("|", d.Rows(0).ItemArray))
        Assert.Equal("2|T5E|3|10.00|F", String.Join("|", d.Rows(1).ItemArray))
        Assert.Equal(2, Sql("select * from orderoptions where osno='T5OS1'").Rows.Count)
        Assert.Equal("3", Sql("select noofply from collection where collectionno='T5HSN' and design='T5D'").Rows(0)(0))
    End Sub
    <Fact>
    Public Sub ImportLinesFromBuyersExcelOrder()
        Order("T5OS2")
        Dim bo = Dir & "BO/BO.xls"
        Dim template = File.ReadAllText(bo)
        File.WriteAllText(bo, "[sheet1]" & vbLf & "Buyer Order" & vbLf & vbLf & "S.No" & vbLf &
            "1" & vbTab & "2" & vbTab & "T5D Red" & vbTab & "BD-1" & vbTab & vbTab & "5x8 Rect" & vbTab & vbTab & "12.5" & vbLf &
            "2" & vbTab & "3" & vbTab & "T5E" & vbTab & "BD-2" & vbTab & vbTab & "4x6" & vbTab & vbTab & "9" & vbLf)
        Dim f As New ordersheet
        f.Show()
        f.txtordersheet.Text = "T5OS2b" : f.txtbuyercode.Text = "T5B" : f.txtweight.Text = "2"
        f.ChkorderExel.Checked = True
        Try
            Run(Sub() Fire(f.Button1, "Click"), DialogResult.Yes,
                Sub(d)
                    Dim box = d.Controls.OfType(Of TextBox).FirstOrDefault()
                    If box IsNot Nothing Then box.Text = If(Said.Last().Contains("Quality"), "T5Q", "4")
                    d.DialogResult = If(box Is Nothing, DialogResult.Yes, DialogResult.OK)
                End Sub)
        Finally
            File.WriteAllText(bo, template)
        End Try
        Assert.Equal(2, f.list.Items.Count)
        Dim rows = f.list.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(6).Select(Function(c) c.Text)) & "|" & r.SubItems(10).Text)
        Assert.Equal({"T5Q|T5D|Red|5x8|Rect|2|12.50", "T5Q|T5E|-|4x6|-|3|9.00"}, rows.ToArray())
        f.Close()
    End Sub
    ' Opens the order the way Show does.
    Private Function Shown(osno As String) As ordersheet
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
        Fire(f.list, "DoubleClick")
        f.txtPrate.Text = "15" : f.txtPremarks.Text = "edited"
        Said.Clear()
        Run(Sub() Fire(f.btnPupdate, "Click"))
        Assert.Contains(Said, Function(m) m.Contains("This Order Already Issued"))
        Run(Sub() Fire(f.Button2, "Click"), DialogResult.Yes)
        Assert.Equal("edited|15", String.Join("|", Sql("select remarks, rate from sheetdetails where osno='T5OS3' and tno=2").Rows(0).ItemArray))
        Assert.Equal("r1|10", String.Join("|", Sql("select remarks, rate from sheetdetails where osno='T5OS3' and tno=1").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub DeleteLineUnlessIssued()
        Order("T5OS4")
        Dim f = Shown("T5OS4")
        f.list.Items(0).Selected = True
        Run(Sub() Fire(f.Button7, "Click"), DialogResult.Yes)
        Assert.Equal("2", Sql("select tno from sheetdetails where osno='T5OS4'").Rows(0)(0).ToString())
        Assert.Equal("3|3", String.Join("|", Sql("select totqnty, endbale from ordersheet where osno='T5OS4'").Rows(0).ItemArray))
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
    Public Sub DeleteWholeOrder()
        Order("T5OS5")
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
        Sql("insert into users values ('T5ADMIN','pw','ADMIN'), ('T5CLERK','pw','USER')")
        Dim f As New ordersheet
        f.Show()
        f.txtordersheet.Text = "T5OS6"
        Fire(f.Button16, "Click")
        f.txtusername.Text = "T5CLERK" : f.txtpassword.Text = "pw"
        Run(Sub() Fire(f.Button17, "Click"), DialogResult.Yes)
        Assert.Contains("You Are Not Authorized", Said.Last())
        Assert.Equal("0", Sql("select auth from ordersheet where osno='T5OS6'").Rows(0)(0))
        f.txtusername.Text = "T5ADMIN"
        Run(Sub() Fire(f.Button17, "Click"), DialogResult.Yes)
        Assert.Equal("1", Sql("select auth from ordersheet where osno='T5OS6'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub BuyerInfoShowsOrdersOfBuyer()
        Order("T5OS7")
        Dim n = Sql("select count(*), sum(totqnty) from ordersheet where buyercode='T5B'").Rows(0)
        Dim f As New ordersheet
        f.Show()
        f.txtbuyercode.Text = "T5B"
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
        Sql("insert into materialsetting2 values ('T5Q','T5D','T5WOOL','W1',0.5,'Sq.Ft','','',0.1,'','')")
        Dim f As New ordersheet
        f.Show()
        Dim need As String = ""
        Run(Sub() Fire(f.Button4, "Click"), , Sub(d)
                                                 Dim m = CType(d, Mat_req_forPO)
                                                 m.cmbosno.Text = "T5OS8"
                                                 Fire(m.Button1, "Click")
                                                 need = String.Join("|", m.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))
                                                 d.Close()
                                             End Sub)
        Assert.Equal("T5WOOL|W1|91.200", need)
        Run(Sub() Fire(f.Button3, "Click"), , Sub(d)
                                                 Dim p = CType(d, printOrderSheet)
                                                 p.cmbosno.Text = "T5OS8"
                                                 Fire(p.Button1, "Click")
                                                 d.Close()
                                             End Sub)
        Dim rows = Report("OrderSheet_T5OS8")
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
                                          If d.GetType().Assembly IsNot GetType(ordersheet).Assembly Then d.DialogResult = DialogResult.Yes : Return
                                          opened.Add(d.GetType().Name)
                                          If TypeOf d Is Allorder Then balance = CType(d, Allorder).ListView1.Items.Cast(Of ListViewItem).First(Function(r) r.SubItems(1).Text = "T5OS9").SubItems(5).Text
                                          d.Close()
                                      End Sub
        For Each b In {f.btnCreateCollection, f.Button5, f.Button11, f.Button20}
            Run(Sub() Fire(b, "Click"), , look)
        Next
        Assert.Equal({"Allorder", "dataentry", "ReportMode", "setupmode"}, opened.ToArray())
        Assert.Equal("5", balance)
        f.Close()
    End Sub
End Class
