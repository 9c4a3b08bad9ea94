Imports System.IO

''' <summary>Yarn and canvas-yarn issue to dyers and receipt from them, edits, dyeing prints.</summary>
Public Class DyeingTests
    ' Dyer T11D; order T11-1: two 5x8 ft carpets (80 sq ft) of T11Q/T11G needing 0.5 (+0.1 wastage)
    ' T11Y/Raw dyed T11S and 0.25 T11W/Raw dyed T11R per sq ft; stock T11Y/T11S 100, T11W/T11R 30.
    Public Sub New()
        ' Each test starts from fresh T11 fixtures. Rows for dyer T11D and order T11-1 are deleted
        ' first so that totals and stock figures are exact.
        Start()
        For Each t In {"dyngissu", "dyngissu2", "dyngrec", "dyngrec2", "dyrrawmaterial"}
            Sql("delete from " & t & " where dyrname='T11D'")
        Next
        Sql("delete from materials where material like 'T11%'")
        Sql("delete from contractor where cid='T11D'")
        Sql("delete from ordersheet where osno='T11-1'")
        Sql("delete from sheetdetails where osno='T11-1'")
        Sql("delete from orderoptions where osno='T11-1'")
        Sql("delete from materialsetting2 where quality='T11Q'")
        Sql("delete from color_code where color='T11S'")
        Sql("delete from users where username='T11A'")
        Sql("insert into contractor (cid, type) values ('T11D','Dyer')")
        ' Stock starts at T11Y/T11S 100 and T11W/T11R 30. The T11Y/Raw row carries code Y0 and
        ' dyeing rate 7, which the requirement print shows.
        Sql("insert into materials (material, submaterial, quantity, code, dyeingrate) values ('T11Y','T11S',100,'Y1',''), ('T11Y','Raw',50,'Y0','7'), ('T11W','T11R',30,'W1','')")
        Sql("insert into ordersheet (osno, dat, buyercode, len, dd) values ('T11-1','01/03/2026','T11B','F','30/04/2026')")
        ' Two 5x8 carpets make 2 x 40 = 80 square feet, the base of every requirement below.
        Sql("insert into sheetdetails (osno, quality, design, siz, quantity) values ('T11-1','T11Q','T11G','5x8',2)")
        Sql("insert into orderoptions (osno, productionmmanager) values ('T11-1','T11M')")
        ' The requirement for T11Y is 80 x 0.5 = 40, and with wastage 80 x (0.5 + 0.1) = 48. The
        ' requirement for T11W is 80 x 0.25 = 20.
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, make_color, wastage) values ('T11Q','T11G','T11Y','Raw',0.5,'T11S',0.1), ('T11Q','T11G','T11W','Raw',0.25,'T11R',0)")
        Sql("insert into color_code (color, code) values ('T11S','C-11')")
        ' User T11A with role ADMIN is the login the edit forms accept.
        Sql("insert into users values ('T11A','pw','ADMIN')")
    End Sub

    Private Function Menu(item As String) As DyeingIssueReceive
        Dim main As New prntrec
        ' The menu item is looked up by name as a non-public instance property of prntrec, so each
        ' test can name the item it clicks.
        Fire(GetType(prntrec).GetProperty(item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(main), "Click")
        main.Dispose()
        ' The main form is disposed first. The dyeing form is then read from its My.Forms default
        ' instance.
        Return My.Forms.DyeingIssueReceive
    End Function

    Private Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    Private Function Row(query As String) As String
        ' All rows of the query are joined with "|", so an empty result gives an empty string.
        Return String.Join("|", Sql(query).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    Private Function Stock(material As String, shade As String) As String
        ' Stock is the quantity of one material and shade row in materials.
        Return Row("select quantity from materials where material='" & material & "' and submaterial='" & shade & "'")
    End Function

    Private Function Report(prefix As String) As String
        Dim dir As New DirectoryInfo(Path.Combine(Application.StartupPath, "Common Files", "XL_report"))
        ' Returns the whole text of the newest export whose name starts with prefix. The prefixes
        ' below begin with a space.
        Return File.ReadAllText(dir.GetFiles(prefix & "*").OrderBy(Function(x) x.LastWriteTimeUtc).Last().FullName)
    End Function

    ' A yarn issue line T11Y/Raw dyed T11S on gate pass 9301 and a receipt of it.
    Private Sub Issued(Optional received As Boolean = False)
        ' This direct insert leaves materials unchanged, so stock stays at 100 until a form alters
        ' it.
        Sql("insert into dyngissu values ('T11D','01/03/2026','9301','T11Y','Raw',20,'T11S','10/03/2026','T11-1','first','5')")
        ' The receipt records 20 received and 18 balance on the same gate pass.
        If received Then Sql("insert into dyngrec values ('T11D','1','05/03/2026','9301','P9','T11Y','Raw','T11S',20,18,'5','','T11-1')")
    End Sub

    <Fact>
    Public Sub YarnIssueSavesAgainstTheOrderRequirement()
        Dim f = Menu("IssueToolStripMenuItem")
        Assert.Equal("&Issue", f.Button1.Text)
        f.TextBox2.Text = "T11D"
        f.cmbordno.Text = "T11-1"
        Fire(f.Button21, "Click")
        ' Each requirement row shows need, balance still to issue, dyed shade and quantity issued
        ' so far: 40 and 20, none issued yet.
        Assert.Equal({"T11Y|Raw|40.000|40.000|T11S|0.000", "T11W|Raw|20.000|20.000|T11R|0.000"}, Rows(f.ListView2))
        f.ListView2.Items(0).Selected = True
        f.txtrecqnt.Text = "12.5"
        Dim gp As String = f.TextBox1.Text
        Run(Sub() Fire(f.Button1, "Click"))
        ' The gate pass number is read from the form before the click, since saving may move it
        ' on.
        Assert.Equal("T11D|" & gp & "|T11Y|Raw|12.5|T11S|T11-1", Row("select dyrname,gpno,item,color,quantity,address,osno from dyngissu where dyrname='T11D'"))
        ' Issuing 12.5 takes it from the dyed shade's stock: 100 - 12.5 = 87.5.
        Assert.Equal("87.5", Stock("T11Y", "T11S"))
        Fire(f.Button21, "Click")
        ' Reloading shows the balance 40 - 12.5 = 27.5 and issued 12.5.
        Assert.Equal("T11Y|Raw|40.000|27.500|T11S|12.500", Rows(f.ListView2)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub OverIssueAsksFirstAndNoSavesNothing()
        Dim f = Menu("IssueToolStripMenuItem")
        f.cmbordno.Text = "T11-1"
        Fire(f.Button21, "Click")
        f.TextBox2.Text = "T11D"
        f.ListView2.Items(0).Selected = True
        ' A quantity that is no number is asked for again.
        f.txtrecqnt.Text = "ten"
        Said.Clear()
        Run(Sub() Fire(f.Button1, "Click"))
        ' A non-numeric quantity is refused with a single message before any saving.
        Assert.Contains("Please Enter Quantity", Said.Single())
        f.txtrecqnt.Text = "50"
        Said.Clear()
        ' 50 exceeds the 40 required. The form asks, and No leaves dyngissu empty.
        Run(Sub() Fire(f.Button1, "Click"), DialogResult.No)
        Assert.Contains("Greater Than Required", Said.Single())
        Assert.Equal("", Row("select * from dyngissu where dyrname='T11D'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ListModeIssuesEveryRequirementRow()
        ' Raw material pass 9201 for the dyer holds 100 of T11Y/Raw, none issued yet.
        Sql("insert into dyrrawmaterial values ('9201','P1','T11D','T11Y','Raw',100,0)")
        Dim f = Menu("IssueToolStripMenuItem")
        f.TextBox2.Text = "T11D"
        ' Entering the dyer fills ComboBox3 with that dyer's passes.
        Assert.Equal({"9201"}, f.ComboBox3.Items.Cast(Of String).ToArray())
        f.ComboBox3.Text = "9201"
        f.cmbordno.Text = "T11-1"
        Fire(f.Button21, "Click")
        ' In list mode one click issues every requirement row at its full balance.
        f.CheckBox1.Checked = True
        f.cmbcolr.Text = "T11S"
        Run(Sub() Fire(f.Button1, "Click"))
        Assert.Equal("T11Y|Raw|40|T11S|T11W|Raw|20|T11R", Row("select item,color,quantity,address from dyngissu where dyrname='T11D' order by item desc"))
        ' The stock is 100 - 40 = 60 and 30 - 20 = 10.
        Assert.Equal("60|10", Stock("T11Y", "T11S") & "|" & Stock("T11W", "T11R"))
        ' Only the T11Y issue draws on pass 9201, so its issued total becomes 40.
        Assert.Equal("40", Row("select issueqnty from dyrrawmaterial where pchno='9201'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ListModeIssueSavesAfterATypoInARowIsCorrected()
        Sql("insert into dyrrawmaterial values ('9201','P1','T11D','T11Y','Raw',100,0)")
        Dim f = Menu("IssueToolStripMenuItem")
        f.TextBox2.Text = "T11D"
        f.ComboBox3.Text = "9201"
        f.cmbordno.Text = "T11-1"
        Fire(f.Button21, "Click")
        f.CheckBox1.Checked = True
        For Each qty In {"10 kg", "10"}
            ' Double-clicking the list opens the quantity editor for the selected row, and
            ' Button12 applies the typed value.
            Fire(f.ListView2, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            f.TextBox6.Text = qty
            Fire(f.Button12, "Click")
            f.cmbcolr.Text = "T11S"
            ' The first pass enters "10 kg", which must not save. The second enters "10", and the
            ' list is then issued.
            Run(Sub() Fire(f.Button1, "Click"))
        Next
        ' Only one issue row per material results. T11Y carries the corrected 10 and T11W its full
        ' 20.
        Assert.Equal("T11Y|Raw|10|T11S|T11W|Raw|20|T11R", Row("select item,color,quantity,address from dyngissu where dyrname='T11D' order by item desc"))
        Assert.Equal("10", Row("select issueqnty from dyrrawmaterial where pchno='9201'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowIssuedListsTheOrdersIssues()
        Issued()
        Dim f = Menu("IssueToolStripMenuItem")
        f.cmbordno.Text = "T11-1"
        ' Button14 toggles the issued list: the first click shows the order's issues, the second
        ' hides it.
        Fire(f.Button14, "Click")
        Assert.True(f.ListView5.Visible)
        Assert.Equal({"T11Y|Raw|20|9301|01/03/2026"}, Rows(f.ListView5))
        Fire(f.Button14, "Click")
        Assert.False(f.ListView5.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub YarnReceiveClosesTheIssueAndAddsTheActualWeight()
        Issued()
        Dim f = Menu("ReceiveToolStripMenuItem")
        Assert.Equal("&Receive", f.Button1.Text)
        f.TextBox2.Text = "T11D"
        f.cmbprogm.Text = "9301"
        Fire(f.Button22, "Click")
        ' Loading gate pass 9301 lists the 20 issued with 0 received so far.
        Assert.Equal({"T11Y|Raw|0|20|T11S|T11-1"}, Rows(f.ListView2))
        f.ListView2.Items(0).Selected = True
        ' Selecting the row proposes the full 20 still due.
        Assert.Equal("20.000", f.txtrecqnt.Text)
        f.txtactqnt.Text = "18"
        Run(Sub() Fire(f.Button1, "Click"))
        Assert.Equal("T11D|9301|T11Y|Raw|T11S|20|18|T11-1", Row("select dyrname,chno,item,color,loss,recweight,balweight,osno from dyngrec where dyrname='T11D'"))
        ' The actual weight 18, not the 20 issued, is added to stock: 100 + 18 = 118.
        Assert.Equal("118", Stock("T11Y", "T11S"))
        Fire(f.Button22, "Click")
        ' After the receipt the gate pass shows 20 received against 20 issued.
        Assert.Equal({"T11Y|Raw|20|20|T11S|T11-1"}, Rows(f.ListView2))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceiveListSplitsALumpOverTheProgramme()
        Issued()
        ' A second line of 30 T11W on the same gate pass makes 50 issued in all.
        Sql("insert into dyngissu values ('T11D','01/03/2026','9301','T11W','Raw',30,'T11R','10/03/2026','T11-1','','5')")
        Dim f = Menu("ReceiveToolStripMenuItem")
        f.cmbprogm.Text = "9301"
        Fire(f.Button22, "Click")
        f.TextBox5.Text = "45"
        Fire(f.TextBox5, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' A lump of 45 is split in proportion to each line's issue: 45 x 20/50 = 18 and 45 x 30/50
        ' = 27.
        Assert.Equal({"18.000", "27.000"}, f.ListView2.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToArray())
        f.CheckBox1.Checked = True
        f.cmbcolr.Text = "T11S"
        Run(Sub() Fire(f.Button1, "Click"))
        Assert.Equal("T11Y|18|T11W|27", Row("select item,balweight from dyngrec where dyrname='T11D' order by item desc"))
        ' Each share goes to its own dyed shade: 100 + 18 = 118 and 30 + 27 = 57.
        Assert.Equal("118|57", Stock("T11Y", "T11S") & "|" & Stock("T11W", "T11R"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ModeButtonSwitchesBetweenIssueAndReceive()
        Dim f = Menu("IssueToolStripMenuItem")
        Dim reopened As DyeingIssueReceive = Nothing
        ' Button2 closes this form and opens the form again as a dialog in the other mode. The
        ' handler keeps it and closes it.
        Run(Sub() Fire(f.Button2, "Click"), onDialog:=Sub(d)
                                                            reopened = d
                                                            d.Close()
                                                        End Sub)
        Assert.True(f.IsDisposed)
        ' rbutn 2 is the mode the reopened form was shown in, and it has RadioButton2 checked.
        Assert.Equal(2, rbutn)
        Assert.True(reopened.RadioButton2.Checked)
    End Sub

    <Fact>
    Public Sub CanvasYarnIssueAndReceipt()
        ' With rbutn 3 a new form works as canvas-yarn issue, which writes to dyngissu2.
        rbutn = 3
        Dim f As New DyeingIssueReceive
        f.Show()
        f.TextBox2.Text = "T11D"
        f.cmbitm.Text = "T11Y"
        f.cmbsubitm.Text = "Raw"
        f.cmbcolr.Text = "T11S"
        f.txtrecqnt.Text = "10"
        Run(Sub() Fire(f.Button1, "Click"))
        Assert.Equal("T11Y|Raw|10|T11S", Row("select item,color,quantity,address from dyngissu2 where dyrname='T11D'"))
        ' Canvas issue also draws stock: 100 - 10 = 90.
        Assert.Equal("90", Stock("T11Y", "T11S"))
        f.Close()
        ' With rbutn 4 the form works as canvas-yarn receipt, with no colour box. The shade is
        ' entered in cmbordno.
        rbutn = 4
        f = New DyeingIssueReceive
        f.Show()
        Assert.False(f.cmbcolr.Visible)
        f.TextBox2.Text = "T11D"
        f.cmbordno.Text = "T11S"
        f.cmbitm.Text = "T11Y"
        f.cmbsubitm.Text = "Raw"
        f.txtrecqnt.Text = "10"
        f.txtactqnt.Text = "9"
        Run(Sub() Fire(f.Button1, "Click"))
        Assert.Equal("T11Y|Raw|T11S|10|9", Row("select item,color,loss,recweight,balweight from dyngrec2 where dyrname='T11D'"))
        ' The actual 9 received is added back: 90 + 9 = 99.
        Assert.Equal("99", Stock("T11Y", "T11S"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RequirementPrintFillsDyeingreq()
        Dim f = Menu("IssueToolStripMenuItem")
        f.cmbordno.Text = "T11-1"
        Fire(f.Button21, "Click")
        ' Button15 exports the loaded requirement.
        Fire(f.Button15, "Click")
        Dim text As String = Report(" Mat_Req_")
        Assert.Contains(String.Join(vbTab, "Buyer", "T11B", "Unit", "F", "Order Date", "", "01/03/2026"), text)
        Assert.Contains(String.Join(vbTab, "Order No", "T11-1", "Manager", "T11M", "Delivery Date", "", "30/04/2026"), text)
        ' The T11Y line carries code Y0, dyeing rate 7 and shade code C-11. It shows 48 with
        ' wastage against 40 without.
        Assert.Contains(String.Join(vbTab, "Y0", " T11Y", " Raw", "T11S", "C-11", "7", "48.000", "40.000"), text)
        ' T11W has no code, rate or colour code of its own, and no wastage, so both figures are
        ' 20.
        Assert.Contains(String.Join(vbTab, "", " T11W", " Raw", "T11R", "", "", "20.000", "20.000"), text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DyerChallanPrintsTheGatePass()
        Issued()
        Dim f = Menu("IssueToolStripMenuItem")
        ' Button6 opens the dyer challan report form, reached after this through My.Forms.
        Fire(f.Button6, "Click")
        Dim d = My.Forms.frmDyingIssueReport
        Assert.True(d.Visible)
        d.cmbid.Text = "T11D"
        ' The first challan offered for T11D is gate pass 9301.
        d.cmbchallan.Text = d.cmbchallan.Items(0)
        Fire(d.Button1, "Click")
        Dim text As String = Report(" Mat_twst_report_")
        Assert.Contains(String.Join(vbTab, "Gate Pass", "9301", "", "", "", "Delivery Date", "10/03/2026"), text)
        Assert.Contains(String.Join(vbTab, "", "", "", "", "", "DEPARTMENT", "T11M"), text)
        ' The pass line joins the order's design, shade code, shade, material, code Y0, quantity
        ' 20 and the remark "first".
        Assert.Contains(String.Join(vbTab, "T11G", "C-11", "T11S", "T11Y", "Raw", "Y0", "20", "first"), text)
        Assert.Contains(String.Join(vbTab, "", "", "Grand Total:", "20.000"), text)
        d.Close()
        f.Close()
    End Sub

    ' Runs DyeingIssueReceive's button and hands the dialog it opens to work, which answers its own message
    ' boxes through Yes.
    Private Sub Dialog(button As Button, work As Action(Of Form))
        ' The dialog is closed after work so that the blocking call can return.
        Run(Sub() Fire(button, "Click"), onDialog:=Sub(d)
                                                       work(d)
                                                       d.Close()
                                                   End Sub)
    End Sub

    ' Runs a step of an open dialog, answering Yes to its message boxes.
    Private Sub Yes(stepToRun As Action)
        ' Only windows from other assemblies, such as message boxes, are answered Yes. The
        ' application's own dialogs are left open for the test to drive.
        Run(stepToRun, onDialog:=Sub(m) If m.GetType().Assembly IsNot GetType(DyeingIssueReceive).Assembly Then m.DialogResult = DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub EditIssueUpdatesAndDeletesWithStock()
        Issued()
        Dim f = Menu("IssueToolStripMenuItem")
        Dialog(f.Button4, Sub(x)
                    Dim d As Editdyngissue = x
                    d.cmbgpno.Text = "9301"
                    Fire(d.Button1, "Click")
                    ' The edit form's buttons are pressed in the order the admin login needs
                    ' before btnupdate is enabled.
                    Fire(d.Button2, "Click")
                    d.txtusername.Text = "T11A"
                    d.txtpassword.Text = "pw"
                    ' Button17 checks T11A's admin login, which unlocks update and delete.
                    Fire(d.Button17, "Click")
                    Assert.True(d.btnupdate.Enabled)
                    d.listview1.Items(0).Selected = True
                    d.txtqty.Text = "25"
                    Yes(Sub() Fire(d.btnupdate, "Click"))
                    Assert.Equal("25", Row("select quantity from dyngissu where dyrname='T11D'"))
                    ' Raising the issue from 20 to 25 takes the extra 5 from stock: 100 - 5 = 95.
                    Assert.Equal("95", Stock("T11Y", "T11S"))
                    d.listview1.Items(0).Selected = True
                    Yes(Sub() Fire(d.btndelete, "Click"))
                End Sub)
        Assert.Equal("", Row("select * from dyngissu where dyrname='T11D'"))
        ' Deleting the issue returns all 25 to stock: 95 + 25 = 120.
        Assert.Equal("120", Stock("T11Y", "T11S"))
        f.Close()
    End Sub

    <Fact>
    Public Sub EditReceiptNeedsAdminAndCorrectsStock()
        Issued(received:=True)
        Dim f = Menu("ReceiveToolStripMenuItem")
        Dialog(f.Button4, Sub(x)
                    Dim d As EDIT_DYG_REC = x
                    d.cmbchno.Text = "9301"
                    Fire(d.Button1, "Click")
                    Fire(d.Button2, "Click")
                    d.txtusername.Text = "T11A"
                    d.txtpassword.Text = "wrong"
                    ' A wrong password shows a message, answered Yes, and leaves update disabled.
                    Yes(Sub() Fire(d.Button17, "Click"))
                    Assert.False(d.btnupdate.Enabled)
                    d.txtpassword.Text = "pw"
                    Fire(d.Button17, "Click")
                    d.listview1.Items(0).Selected = True
                    d.TextBox3.Text = "16"
                    Yes(Sub() Fire(d.btnupdate, "Click"))
                    ' A second Update with no row chosen leaves the receipt and the stock as they are.
                    Yes(Sub() Fire(d.btnupdate, "Click"))
                    Assert.Equal("16", Row("select balweight from dyngrec where dyrname='T11D'"))
                    ' Lowering the balance weight from 18 to 16 removes the 2 from stock: 100 - 2
                    ' = 98.
                    Assert.Equal("98", Stock("T11Y", "T11S"))
                    d.listview1.Items(0).Selected = True
                    Yes(Sub() Fire(d.btndelete, "Click"))
                End Sub)
        Assert.Equal("", Row("select * from dyngrec where dyrname='T11D'"))
        ' Deleting the receipt takes its 16 out of stock: 98 - 16 = 82.
        Assert.Equal("82", Stock("T11Y", "T11S"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RawMaterialPassIsOfferedForIssue()
        Dim f = Menu("IssueToolStripMenuItem")
        Dialog(f.Button5, Sub(x)
                              Dim d As issuerawmatfordyng = x
                              d.cmbdyer.Text = "T11D"
                              d.txtpchno.Text = "9401"
                              d.cmbmaterial.Text = "T11Y"
                              d.cmbsubmaterial.Text = "Raw"
                              d.txtqty.Text = "35"
                              ' Saving records pass 9401 for 35 of T11Y/Raw, with nothing issued
                              ' yet.
                              Yes(Sub() Fire(d.Button1, "Click"))
                          End Sub)
        Assert.Equal("9401|T11D|T11Y|Raw|35|0", Row("select pchno,dyrname,material,address,quantity,issueqnty from dyrrawmaterial where dyrname='T11D'"))
        f.TextBox2.Text = "T11D"
        f.ComboBox3.Text = "9401"
        f.cmbitm.Text = "T11Y"
        ' Choosing the dyer, the pass and the material on the issue form shows the pass's 35 as
        ' available.
        Assert.Equal("35", f.Labquantity.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DyeingReportShowsIssuedReceivedAndBalance()
        Issued(received:=True)
        ' A second gate pass of 30 T11W with no receipt leaves its whole 30 as balance.
        Sql("insert into dyngissu values ('T11D','02/03/2026','9302','T11W','Raw',30,'T11R','10/03/2026','T11-1','','5')")
        Dim main As New prntrec
        Fire(main.Dreport, "Click")
        Dim r = My.Forms.twistng_dyng_report
        r.cmbdyer.Text = "T11D"
        Fire(r.Button1, "Click")
        ' Columns are issued, received, actual weight and balance: 9301 is 20 issued, 20 received,
        ' 18 actual, 0 balance. The Total line sums each column.
        Assert.Equal({"01/03/2026|9301|T11D|T11-1|T11Y|Raw|T11S|20.000|20.000|18.000|0.000",
                      "02/03/2026|9302|T11D|T11-1|T11W|Raw|T11R|30.000|0.000|0.000|30.000",
                      "||||||Total|50.000|20.000|18.000|30.000"}, Rows(r.ListView1))
        r.chkdate.Checked = True
        r.Datfrom.Value = New Date(2026, 3, 2)
        r.Datto.Value = New Date(2026, 3, 31)
        Fire(r.Button1, "Click")
        ' From 02/03 only gate pass 9302 falls in the range, so the list holds it and the Total
        ' line.
        Assert.Equal(2, r.ListView1.Items.Count)
        r.Close()
        main.Dispose()
    End Sub
End Class
