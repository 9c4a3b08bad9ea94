Imports System.IO

''' <summary>Material issue, returns, gate pass, edits, stock statement, registers, ledgers and the stock summary.</summary>
Public Class MaterialIssueTests
    Public Sub New()
        Start()
    End Sub

    ' Weaver T10W, slip T10S on order T10-OS line 1: 2 pieces T10Q / T10D / T10RED 5x8 feet; setting
    ' 0.5 (+0.1 wastage) of T10CAT / T10WOOL a unit of area; 100 in stock, lot L10 with 100.
    Private Sub Slip()
        ' Leftovers keyed on the T10 names are deleted before inserting, so every run starts from
        ' the same rows instead of piling duplicates onto earlier runs.
        For Each t In {"issueorder", "isudetails"}
            Sql("delete from " & t & " where osno='T10-OS'")
        Next
        For Each t In {"issuedmaterial", "creditmaterial"}
            Sql("delete from " & t & " where id like 'T10%'")
        Next
        Sql("delete from materials where material='T10CAT'")
        Sql("delete from materials2 where material='T10CAT'")
        Sql("delete from materialsetting2 where quality='T10Q'")
        Sql("delete from mapno where slipno='T10S'")
        Sql("delete from map where mapno like 'T10%'")
        ' Total stock 100 on the materials row and lot L10 with 100 on materials2 are the two
        ' figures Stock reads back.
        Sql("insert into materials values ('T10CAT','T10WOOL',100,'Kg.','T10W','5','2','5101','5')")
        Sql("insert into materials2 (material,submaterial,lotno,quantity) values ('T10CAT','T10WOOL','L10',100)")
        ' The requirement per unit of area is quantity plus wastage, 0.5+0.1=0.6. The slip's 2
        ' pieces of 5x8 cover 2×40=80, so the screen must show 80×0.6=48.
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, wastage) values ('T10Q','T10D','T10CAT','T10WOOL',0.5,0.1)")
        Sql("insert into issueorder values ('T10W','T10-OS','01/04/2026',2,'1','T10S','F','1','2','30/04/2026','5x8','5x8','','','')")
        ' The details row gives slip line '1' its quality, design and colour. The blank-details
        ' case moves it to line '2' to show what happens without it.
        Sql("insert into isudetails values ('T10W','T10-OS','T10S','T10Q','T10D','T10RED','1','10','0')")
        ' There is one map number for each of the two pieces; the map numbering case issues them
        ' to pieces 1 and 2.
        Sql("insert into map (quality, design, colour, siz, mapno) values ('T10Q','T10D','T10RED','5x8','T10M1'), ('T10Q','T10D','T10RED','5x8','T10M2')")
    End Sub

    ' An issue of 12.5 T10CAT / T10WOOL (shade L10) on slip T10S, G.P. No 9101, 02/04/2026.
    Private Sub Issued()
        ' Weaver, order and slip match the fixture, and the lot goes in the remarks column. The
        ' issue screen later shows this row as 12.50 issued against the 48 required.
        Sql("insert into issuedmaterial values ('T10W','T10-OS','T10S','9101','02/04/2026','T10CAT','T10WOOL',12.5,'L10','5',0)")
    End Sub

    ''' <summary>
    ''' Each row becomes its item text and subitem texts joined by "|". The first subitem of a
    ''' WinForms item is the item itself, so a whole row is compared as one string such as
    ''' "T10CAT|T10WOOL|48.00|100.00|0.00|0.00".
    ''' </summary>
    Private Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' Rows of the newest Excel file in XL_report whose name starts with prefix, cells joined by "|".
    Private Function Report(prefix As String) As String()
        ' Reports are looked for under Common Files\XL_report beside the running executable.
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        ' Of the files matching the prefix, the newest by last write time is taken, so an older
        ' report with the same prefix is not read; Last throws if none match. Each line is split
        ' on tabs into "|" cells and trailing separators are trimmed. Indices such as xl(10)
        ' therefore count header lines too.
        Return File.ReadAllLines(Directory.GetFiles(dir, prefix & "*").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()).Select(Function(l) l.Replace(vbTab, "|").TrimEnd("|"c)).ToArray()
    End Function

    ''' <summary>
    ''' Gives "total on materials|lot L10 on materials2". For example, "52|100" after an issue that
    ''' is not lot-wise and "100|95" after a lot-wise one. Rows(0) throws if either row is missing,
    ''' so Slip must run first.
    ''' </summary>
    Private Function Stock() As String
        Return Sql("select quantity from materials where material='T10CAT'").Rows(0)(0) & "|" &
               Sql("select quantity from materials2 where material='T10CAT' and lotno='L10'").Rows(0)(0)
    End Function

    ' The issue screen as the main window opens it, with slip T10S found.
    Private Function IssueScreen() As Issuematerial2
        ' The screen opens through the main window's menu, as a user reaches it. The main window
        ' is disposed once the click returns, and the screen is then read from the My.Forms
        ' default instance, the one the menu shows.
        Dim main As New prntrec
        Fire(main.IssueMaterialToolStripMenuItem, "Click")
        main.Dispose()
        Dim f = My.Forms.Issuematerial2
        ' Typing the slip number and clicking Button9 loads weaver, order, slip lines and material
        ' requirements. Later code reuses Button9 as a reload after changing the check boxes.
        f.txtslipno.Text = "T10S"
        Fire(f.Button9, "Click")
        Return f
    End Function

    <Fact>
    Public Sub IssueAgainstSlipSavesLinesAndLowersStock()
        Slip()
        Dim f = IssueScreen()
        ' Weaver and order number come from the issueorder row found by slip number.
        Assert.Equal("T10W|T10-OS", f.txtissueto.Text & "|" & f.txtordno.Text)
        Assert.Equal({"T10Q|T10D|T10RED|5x8|80|2|1"}, Rows(f.ListView1))
        ' The columns are required, in stock, issued and returned. The last two read 12.50 and
        ' 2.50 once an issue and a return exist.
        Assert.Equal({"T10CAT|T10WOOL|48.00|100.00|0.00|0.00"}, Rows(f.ListView4))
        ' The expected gate pass is the largest challan taken as a number plus one, or 1 when no
        ' issue exists. Multiplying by 1 makes the text compare numerically, so 9101 ranks above
        ' 999.
        Dim gp = CInt(Sql("select ifnull(max(challan * 1), 0) + 1 from issuedmaterial").Rows(0)(0))
        Assert.Equal(CStr(gp), f.txtinvoice.Text)
        ' Selecting the requirement row copies its outstanding quantity into the entry box with
        ' three decimals.
        f.ListView4.Items(0).Selected = True
        Assert.Equal("48.000", f.txtqnty.Text)
        f.txtcolor.Text = "L10" : f.txtrate.Text = "5"
        ' Add puts material, submaterial, quantity, lot and rate into the unsaved lines list.
        Run(Sub() Fire(f.btnAdd, "Click"))
        Assert.Equal({"T10CAT|T10WOOL|48.000|L10|5"}, Rows(f.ListView1save))
        ' With another rate typed meanwhile, the line picked again and updated keeps its own.
        f.txtrate.Text = "7"
        f.ListView1save.Items(0).Selected = True
        Fire(f.ListView1save, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Run(Sub() Fire(f.btnAdd, "Click"))
        Assert.Equal({"T10CAT|T10WOOL|48.000|L10|5"}, Rows(f.ListView1save))
        ' A reload lists the requirement row again, because the added line is not yet saved.
        Fire(f.Button9, "Click")
        Assert.Equal(1, f.ListView4.Items.Count)
        ' Saving writes one row: quantity 48, with the lot in remarks. Total stock falls by 48 to
        ' 52, while lot L10 stays at 100 because the lot-wise box is unchecked. The gate pass box
        ' moves on to gp+1 for the next issue.
        Run(Sub() Fire(f.btnissue, "Click"))
        Dim row = Sql("select id, osno, slipno, challan, material, submaterial, quantity, remarks from issuedmaterial where id='T10W'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("T10W|T10-OS|T10S|" & gp & "|T10CAT|T10WOOL|48|L10", String.Join("|", row.ItemArray))
        Assert.Equal("52|100", Stock())
        Assert.Equal(CStr(gp + 1), f.txtinvoice.Text)
        f.Close()
    End Sub

    ' The second line's quantity has a doubled point (letters alone are blocked): the save fails
    ' and leaves nothing behind, so a second save after the correction writes each line once.
    <Fact>
    Public Sub FailedSaveOfALaterLineKeepsTheEarlierLinesUnsaved()
        Slip()
        Dim f = IssueScreen()
        f.cmbmaterial.Text = "T10CAT" : f.cmbsubmaterial.Text = "T10WOOL" : f.txtcolor.Text = "L10" : f.txtqnty.Text = "5"
        Run(Sub() Fire(f.btnAdd, "Click"))
        ' A doubled point passes the entry box but cannot be stored as a quantity, so it is the
        ' second of two lines that fails.
        f.txtcolor.Text = "" : f.txtqnty.Text = "1..5"
        Run(Sub() Fire(f.btnAdd, "Click"))
        ' Said is emptied so that the message check sees only what the save reports.
        Said.Clear()
        Run(Sub() Fire(f.btnissue, "Click"))
        Assert.Contains("Error while insert data", String.Join(" ", Said))
        ' Neither line is kept and both stock figures stay at 100. The valid first line is
        ' therefore not written alone, and both lines stay listed for a corrected save.
        Assert.Equal(0, Sql("select * from issuedmaterial where id='T10W'").Rows.Count)
        Assert.Equal("100|100", Stock())
        Assert.Equal(2, f.ListView1save.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub MaterialNamedWithAnXKeepsItsNameAndRequirement()
        Slip()
        ' At 0.25 a unit of area with no wastage, 80 gives 20.00. Stock reads 0.00 because no
        ' materials row exists for this material.
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, wastage) values ('T10Q','T10D','T10LUREX','T10SILK',0.25,0)")
        Dim f = IssueScreen()
        Assert.Contains("T10LUREX|T10SILK|20.00|0.00|0.00|0.00", Rows(f.ListView4))
        f.Close()
    End Sub

    ' The picked requirement row leaves the list once added; the entry boxes then keep it and
    ' are not filled from the row left first.
    <Fact>
    Public Sub AddedRequirementRowKeepsTheEntryBoxes()
        Slip()
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, wastage) values ('T10Q','T10D','T10LUREX','T10SILK',0.25,0)")
        Dim f = IssueScreen()
        ' Both materials are listed, so the row is picked by its text rather than by position.
        f.ListView4.Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "T10CAT").Selected = True
        f.txtcolor.Text = "L10"
        Run(Sub() Fire(f.btnAdd, "Click"))
        ' Only the row not yet added stays in the requirement list.
        Assert.Equal({"T10LUREX"}, f.ListView4.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray())
        ' The entry boxes still hold the added T10CAT line with its 48.000, and are not refilled
        ' from T10LUREX.
        Assert.Equal("T10CAT|T10WOOL|48.000", f.cmbmaterial.Text & "|" & f.cmbsubmaterial.Text & "|" & f.txtqnty.Text)
        f.Close()
    End Sub

    ' Line 2 (6x9) is added to the slip and the only details row moved to it: line 1 is listed
    ' with blank details and line 2 keeps its own.
    <Fact>
    Public Sub SlipLineWithoutDetailsIsListedBlankAndTheNextKeepsItsOwn()
        Slip()
        Sql("insert into issueorder values ('T10W','T10-OS','01/04/2026',1,'2','T10S','F','1','2','30/04/2026','6x9','6x9','','','')")
        Sql("update isudetails set wf='2' where osno='T10-OS'")
        Dim f = IssueScreen()
        Assert.Equal({"|||5x8|80|2|1", "T10Q|T10D|T10RED|6x9|54|1|2"}, Rows(f.ListView1))
        f.Close()
    End Sub

    <Fact>
    Public Sub UnknownMaterialIsCreatedDuplicateAskedAndLotWiseIssueLowersTheLot()
        Slip()
        ' Removing T10NEW first means Add has to create it.
        Sql("delete from materials where material='T10NEW'")
        Dim f = IssueScreen()
        f.cmbmaterial.Text = "T10NEW" : f.cmbsubmaterial.Text = "T10SUB" : f.txtqnty.Text = "1"
        Run(Sub() Fire(f.btnAdd, "Click"))
        ' The created row has the typed submaterial, quantity 0, type "Kg. " with a trailing
        ' space, and an empty code.
        Assert.Equal("T10SUB|0|Kg. |", String.Join("|", Sql("select submaterial, quantity, type, code from materials where material='T10NEW'").Rows(0).ItemArray))
        Said.Clear()
        ' Adding the same line again raises an "already Exists" question, which is answered No.
        ' Only one line is left, since removing the selected line then empties the list.
        Run(Sub() Fire(f.btnAdd, "Click"), DialogResult.No)
        Assert.Contains("already Exists", String.Join(" ", Said))
        f.ListView1save.Items(0).Selected = True
        Fire(f.btnremove, "Click")
        Assert.Equal(0, f.ListView1save.Items.Count)
        ' With CheckBox2 checked the issue is lot-wise. Issuing 5 lowers only lot L10, giving
        ' "100|95", where the plain issue lowered only the total.
        f.CheckBox2.Checked = True
        f.cmbmaterial.Text = "T10CAT" : f.cmbsubmaterial.Text = "T10WOOL" : f.txtcolor.Text = "L10" : f.txtqnty.Text = "5"
        Run(Sub() Fire(f.btnAdd, "Click"))
        ' Remove again with no line selected takes nothing off.
        Said.Clear()
        Run(Sub() Fire(f.btnremove, "Click"))
        ' With nothing selected, Remove reports that there is nothing to delete and leaves the
        ' line in place for the save.
        Assert.Contains("There are no data for delete", String.Join(" ", Said))
        Run(Sub() Fire(f.btnissue, "Click"))
        Assert.Equal("100|95", Stock())
        f.Close()
    End Sub

    <Fact>
    Public Sub MapNumbersAreGivenPieceByPiece()
        Slip()
        Dim f = IssueScreen()
        ' With CheckBox2 checked, the reload splits the 2-piece line into one row per piece. Each
        ' row has area 40.00 and 1 piece, numbered 1 and 2 in the last column.
        f.CheckBox2.Checked = True
        Fire(f.Button9, "Click")
        Assert.Equal({"T10Q|T10D|T10RED|5x8|40.00|1|1", "T10Q|T10D|T10RED|5x8|40.00|1|2"}, Rows(f.ListView1))
        ' CheckBox1 switches to map entry: the map box and map button appear and Add is hidden, so
        ' lines cannot be added meanwhile.
        f.CheckBox1.Checked = True
        Assert.True(f.TextBox1.Visible And f.butmap.Visible And Not f.btnAdd.Visible)
        f.ListView1.Items(0).Selected = True
        ' Map T10M1 is given to piece 1.
        f.TextBox1.Text = "T10M1"
        Said.Clear()
        Run(Sub() Fire(f.butmap, "Click"))
        f.ListView1.Items(1).Selected = True
        Said.Clear()
        ' Deselecting piece 2 shows no message and leaves its number 2 in txtsno.
        Run(Sub() f.ListView1.Items(1).Selected = False)
        Assert.Equal("|2", String.Join(" ", Said) & "|" & f.txtsno.Text)
        ' With CheckBox3 checked, a reload lists only pieces that still have no map, here piece 2.
        f.CheckBox3.Checked = True
        Fire(f.Button9, "Click")
        Assert.Equal({"T10Q|T10D|T10RED|5x8|40.00|1|2"}, Rows(f.ListView1))
        f.ListView1.Items(0).Selected = True
        f.TextBox1.Text = "T10M2"
        ' Saving writes one mapno row per piece, with the piece number in sno: T10M1 for piece 1
        ' and T10M2 for piece 2.
        Run(Sub() Fire(f.btnissue, "Click"))
        Assert.Equal({"T10S|T10W|T10M1|T10Q|T10D|T10RED|5x8|1", "T10S|T10W|T10M2|T10Q|T10D|T10RED|5x8|2"},
                     Sql("select slipno, id, mapno, quality, design, colour, siz, sno from mapno where slipno='T10S' order by mapno").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        ' After the save, giving another map to the listed piece is refused with a message.
        f.ListView1.Items(0).Selected = True
        f.TextBox1.Text = "T10M9"
        Said.Clear()
        Run(Sub() Fire(f.butmap, "Click"))
        Assert.Contains("This Map is allready issued", String.Join(" ", Said))
        f.Close()
    End Sub

    <Fact>
    Public Sub IssuedLinesAreReviewedAndPrintedWithTheirGatePass()
        Slip()
        Issued()
        Dim f = IssueScreen()
        ' The issued column now carries the fixture's 12.50, and required stays at 48.00.
        Assert.Equal({"T10CAT|T10WOOL|48.00|100.00|12.50|0.00"}, Rows(f.ListView4))
        Fire(f.btnshowissuedmate, "Click")
        ' Issued lines show date, material, submaterial, quantity and gate pass number.
        Assert.Equal({"02/04/2026|T10CAT|T10WOOL|12.5|9101"}, Rows(f.ListView1save))
        Fire(f.btnprint, "Click")
        Dim xl = Report("Issue Material_")
        Assert.Equal("|02/04/2026|T10CAT|T10WOOL|12.5|9101", xl(10))
        Assert.Equal("||Total||12.5", xl(13))
        Fire(f.btnShowDetails, "Click")
        ' The details view totals the issued quantity for each material.
        Assert.Equal({"T10CAT|12.5"}, Rows(f.ListView1save))
        ' A totals line clicked in review is no entry line to edit.
        f.ListView1save.Items(0).Selected = True
        ' Clicking that totals row must leave Add as Add rather than switch to editing a line.
        Fire(f.ListView1save, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("&Add", f.btnAdd.Text)
        Dim pass As String() = Nothing
        ' Button7 opens the gate pass screen, which is driven from the callback: gate pass 9101 is
        ' shown and printed, and its rows are kept for the checks.
        Run(Sub() Fire(f.Button7, "Click"), onDialog:=Sub(d)
                                                            Dim g = DirectCast(d, Gatepass2)
                                                            g.cmbgpno.Text = "9101"
                                                            Fire(g.btnshow, "Click")
                                                            Fire(g.btnprint, "Click")
                                                            pass = Rows(g.ListView1)
                                                            g.Close()
                                                        End Sub)
        Assert.Equal({"T10W|T10S|02/04/2026|T10CAT|T10WOOL|12.5|L10"}, pass)
        xl = Report("GatePass_9101_")
        Assert.Equal({"||T10W|||G.P. No 9101", "||T10S"}, {xl(5), xl(6)})
        Assert.Equal("|02/04/2026|T10CAT|T10WOOL|12.5|L10", xl(10))
        f.Close()
    End Sub

    <Fact>
    Public Sub IssueScreenOpensItsNeighbours()
        Slip()
        Dim f = IssueScreen()
        Dim names As New List(Of String)
        ' Five buttons give six dialog names, so one click leads to two dialogs in turn. Each
        ' dialog is ended by setting its result to Yes, and the issue screen is left hidden.
        For Each b In {f.Button1, f.btnedit, f.Button6, f.Button8, f.Button5}
            Run(Sub() Fire(b, "Click"), onDialog:=Sub(d)
                                                      names.Add(d.GetType().Name)
                                                      d.DialogResult = DialogResult.Yes
                                                  End Sub)
        Next
        Assert.Equal({"Creatematerial", "Editissuematerials", "Material_report", "OrderStatus", "MessageBoxForm", "DebitCreditMaterials"}, names)
        Assert.False(f.Visible)
    End Sub
    <Fact>
    Public Sub ReturnIsSavedAgainstTheSlipAndAddsStockBack()
        Slip()
        Issued()
        Dim main As New prntrec
        Fire(main.ReturnMaterialToolStripMenuItem, "Click")
        main.Dispose()
        Dim f = My.Forms.DebitCreditMaterials
        ' Choosing weaver and then slip fills the order number from that slip.
        f.cmbid.SelectedIndex = f.cmbid.Items.IndexOf("T10W")
        f.cmbslip.SelectedIndex = f.cmbslip.Items.IndexOf("T10S")
        Assert.Equal("T10-OS", f.cmbordno.Text)
        f.cmbmaterial.SelectedIndex = f.cmbmaterial.Items.IndexOf("T10CAT")
        f.cmbsubmaterial.Text = "T10WOOL"
        ' The date is stored as day/month/year, as the saved row shows.
        f.cmbdate.Value = New Date(2026, 4, 5)
        f.txtqnty.Text = "2.5"
        f.txtremarks.Text = "L10"
        Run(Sub() Fire(f.btnsave, "Click"))
        ' Columns follow table order: weaver, slip, date, material, submaterial, quantity, lot in
        ' remarks, order and slip again.
        Assert.Equal("T10W|T10S|05/04/2026|T10CAT|T10WOOL|2.5|L10|T10-OS|T10S", String.Join("|", Sql("select * from creditmaterial where id='T10W'").Rows(0).ItemArray))
        ' A return adds 2.5 to both the total and lot L10, giving 102.5 each. The plain issue
        ' changed only the total.
        Assert.Equal("102.5|102.5", Stock())
        Assert.Equal({"05/04/2026|T10CAT|T10WOOL|2.5|L10|T10-OS"}, Rows(f.ListView1))
        f.Close()
        Dim g = IssueScreen()
        ' Stock 102.50, issued 12.50 and returned 2.50 give an outstanding quantity of
        ' 48-12.5+2.5=38.
        Assert.Equal({"T10CAT|T10WOOL|48.00|102.50|12.50|2.50"}, Rows(g.ListView4))
        g.ListView4.Items(0).Selected = True
        Assert.Equal("38.000", g.txtqnty.Text)
        g.Close()
    End Sub

    <Fact>
    Public Sub ReturnLinesAreEditedAndDeleted()
        Slip()
        Sql("insert into creditmaterial values ('T10W','T10S','05/04/2026','T10CAT','T10WOOL',2.5,'L10','T10-OS','T10S'), ('T10W','T10S','06/04/2026','T10CAT','T10WOOL',1,'L10','T10-OS','T10S')")
        Dim f As New Edit_Credit_Mat
        f.Show()
        f.cmbid.SelectedIndex = f.cmbid.Items.IndexOf("T10W")
        f.cmbslip.SelectedIndex = f.cmbslip.Items.IndexOf("T10S")
        Assert.Equal(2, f.ListView1.Items.Count)
        f.ListView1.Items(0).Selected = True
        ' Selecting the first return fills material, quantity and date for editing.
        Assert.Equal("T10CAT|2.5|05/04/2026", f.txtmaterial.Text & "|" & f.txtqnty.Text & "|" & f.txtdate.Text)
        f.txtqnty.Text = "3"
        ' The quantity is changed to 3 and the other return is deleted, each confirmed with Yes.
        ' One line with 3 is left on screen and in the table.
        Run(Sub() Fire(f.btnupdate, "Click"), DialogResult.Yes)
        f.ListView1.Items(1).Selected = True
        Run(Sub() Fire(f.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal({"T10CAT|T10WOOL|3|05/04/2026|L10|T10-OS"}, Rows(f.ListView1))
        Assert.Equal(1, Sql("select * from creditmaterial where id='T10W'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub IssuedLinesAreEditedAfterAdminUnlock()
        Slip()
        Issued()
        ' A second line shares gate pass 9101 and slip T10S, with submaterial T10GOLD, quantity 1
        ' and no lot.
        Sql("insert into issuedmaterial values ('T10W','T10-OS','T10S','9101','02/04/2026','T10CAT','T10GOLD',1,'','5',0)")
        Sql("delete from users where username='T10ADMIN'")
        Sql("insert into users values ('T10ADMIN','t10pw','ADMIN')")
        Dim f As New Editissuematerials
        f.Show()
        f.cmbslip.Text = "T10S"
        ' Enter in the slip box loads the slip's issued lines and fills the weaver.
        Fire(f.cmbslip, "KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("T10W", f.cmbid.Text)
        Assert.Equal(2, f.ListView1save.Items.Count)
        ' Editing and deleting stay disabled until the admin login below succeeds.
        Assert.False(f.btnissue.Enabled Or f.btndelete.Enabled)
        ' Button1 opens the login; Button17 checks the typed user against the users row whose role
        ' is ADMIN.
        Fire(f.Button1, "Click")
        f.txtusername.Text = "T10ADMIN"
        f.txtpassword.Text = "t10pw"
        Fire(f.Button17, "Click")
        Assert.True(f.btnissue.Enabled And f.btndelete.Enabled)
        f.ListView1save.Items(0).Selected = True
        f.txtqnty.Text = "10"
        ' The first update sets quantity 10. With CheckBox1 checked, the second moves the same
        ' line to gate pass 9102.
        Run(Sub() Fire(f.btnissue, "Click"), DialogResult.Yes)
        f.CheckBox1.Checked = True
        f.TextBox1.Text = "9102"
        Run(Sub() Fire(f.btnissue, "Click"), DialogResult.Yes)
        f.CheckBox1.Checked = False
        ' The slip is reloaded before deleting, so the selected second line is the T10GOLD line in
        ' the current list.
        Fire(f.cmbslip, "KeyDown", New KeyEventArgs(Keys.Enter))
        f.ListView1save.Items(1).Selected = True
        Run(Sub() Fire(f.btndelete, "Click"), DialogResult.Yes)
        ' Only the wool line is left, with quantity 10 on gate pass 9102.
        Assert.Equal({"T10WOOL|10|9102"}, Sql("select submaterial, quantity, challan from issuedmaterial where id='T10W'").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Dim opened = ""
        ' Button32 opens the return editing screen, which is closed at once.
        Run(Sub() Fire(f.Button32, "Click"), onDialog:=Sub(d)
                                                             opened = d.GetType().Name
                                                             d.Close()
                                                         End Sub)
        Assert.Equal("Edit_Credit_Mat", opened)
        f.Close()
    End Sub

    <Fact>
    Public Sub FailedLineUpdateIsNotShownAsDone()
        Slip()
        Issued()
        ' A line on another slip, T10S2 with gate pass 9103, gives a second list to switch to.
        Sql("insert into issuedmaterial values ('T10W','T10-OS','T10S','9101','02/04/2026','T10CAT','T10GOLD',1,'','5',0), ('T10W','T10-OS','T10S2','9103','03/04/2026','T10CAT','T10WOOL',4,'','5',0)")
        Sql("delete from users where username='T10ADMIN'")
        Sql("insert into users values ('T10ADMIN','t10pw','ADMIN')")
        Dim f As New Editissuematerials
        f.Show()
        Fire(f.Button1, "Click")
        f.txtusername.Text = "T10ADMIN"
        f.txtpassword.Text = "t10pw"
        Fire(f.Button17, "Click")
        f.cmbslip.Text = "T10S"
        Fire(f.cmbslip, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' The line is selected in T10S's list, then T10S2 is loaded in its place. Updating
        ' afterwards must report an error instead of looking done.
        f.ListView1save.Items(1).Selected = True
        f.cmbslip.Text = "T10S2"
        Fire(f.cmbslip, "KeyDown", New KeyEventArgs(Keys.Enter))
        f.txtqnty.Text = "3"
        Run(Sub() Fire(f.btnissue, "Click"), DialogResult.Yes)
        Assert.Contains("Error while updating data", Said.Last())
        f.Close()
    End Sub

    <Fact>
    Public Sub StockStatementTotalsPurchasesIssuesAndReturns()
        Slip()
        Issued()
        Sql("delete from purchasematerial where material='T10CAT'")
        ' A purchase of 40 is the only purchase of T10CAT.
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,chno) values ('01/04/2026','T10SUP','T10CAT','T10WOOL',40,5,'T10P1')")
        Sql("insert into creditmaterial values ('T10W','T10S','05/04/2026','T10CAT','T10WOOL',2.5,'L10','T10-OS','T10S')")
        Dim main As New prntrec
        Fire(main.MaterialStockToolStripMenuItem, "Click")
        main.Dispose()
        Dim f = My.Forms.StatementOfMat
        f.cmbmaterial.Text = "T10CAT"
        Fire(f.btnshow, "Click")
        ' Columns are material, submaterial, unit, purchased 40, issued 12.5, returned 2.5 and
        ' stock. Stock is the materials row's 100, not 40-12.5+2.5=30.
        Assert.Equal({"T10CAT|T10WOOL|Kg.|40|12.5|2.5|100"}, Rows(f.ListView1))
        f.Close()
    End Sub
    <Fact>
    Public Sub RegisterShowsIssuesReturnsAndPurchasesAndTheBalance()
        Slip()
        Issued()
        Sql("delete from purchasematerial where material='T10CAT'")
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,chno) values ('01/04/2026','T10SUP','T10CAT','T10WOOL',40,5,'T10P1')")
        Sql("insert into creditmaterial values ('T10W','T10S','05/04/2026','T10CAT','T10WOOL',2.5,'L10','T10-OS','T10S')")
        Dim main As New prntrec
        Dim bySlip As String() = Nothing, byDate As String() = Nothing, balance As String() = Nothing
        ' The register opens from the main menu. Button30 lists slip T10S, Button20 prints, and a
        ' second list runs over the month with no slip.
        Run(Sub() Fire(main.IssueMaterialToolStripMenuItem1, "Click"), onDialog:=Sub(d)
                                                                               Dim r = DirectCast(d, Material_report)
                                                                               r.cmbslp.Text = "T10S"
                                                                               Fire(r.Button30, "Click")
                                                                               bySlip = Rows(r.ListView3)
                                                                               Fire(r.Button20, "Click")
                                                                               r.cmbslp.Text = ""
                                                                               r.Datfrom.Value = New Date(2026, 4, 1)
                                                                               r.Datto.Value = New Date(2026, 4, 30)
                                                                               Fire(r.Button30, "Click")
                                                                               byDate = Rows(r.ListView3)
                                                                               r.Close()
                                                                           End Sub)
        ' Issues come first, then a total with their count, then returns and their total. Returned
        ' quantities sit in their own column.
        Assert.Equal({"9101|02/04/2026|T10CAT / L10|T10WOOL|12.500|0.000|T10-OS|T10W|T10S", "Total.|1 Issued Items|||12.500||||",
                      "T10S|05/04/2026|T10CAT / L10|T10WOOL|0.000|2.5|L10|T10W|T10S", "Total.|1 Returne Items||||2.500|||"}, bySlip)
        Assert.Equal("9101| 02/04/2026| T10CAT / L10| T10WOOL|12.500|0.000|T10-OS|T10W|T10S", Report(" Mat_Report_")(10))
        ' The date view shows quantities with two decimals, and the return row has "-" for the
        ' order.
        Assert.Contains("9101|02/04/2026|T10CAT / L10|T10WOOL|12.5|0.00|T10-OS|T10W|T10S", byDate)
        Assert.Contains("T10S|05/04/2026|T10CAT / L10|T10WOOL|0.00|2.5|-|T10W|T10S", byDate)
        ' Consumption for the weaver is read from the dialog's list before it closes.
        Run(Sub() Fire(main.MaterialConsumptionToolStripMenuItem, "Click"), onDialog:=Sub(d)
                                                                                    Dim c = DirectCast(d, material_consumption)
                                                                                    c.cmbid.SelectedIndex = c.cmbid.Items.IndexOf("T10W")
                                                                                    Fire(c.btnshow, "Click")
                                                                                    balance = Rows(c.ListView1)
                                                                                    c.Close()
                                                                                End Sub)
        ' Issued 12.5 less returned 2.5 leaves a balance of 10.000.
        Assert.Equal({"T10CAT|T10WOOL|12.5|2.5|10.000"}, balance)
        main.Dispose()
    End Sub
    <Fact>
    Public Sub PurchaseLedgerRunsTheBalancePrintsAndRewritesStock()
        Slip()
        Issued()
        Sql("delete from purchasematerial where material='T10CAT'")
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,chno) values ('01/04/2026','T10SUP','T10CAT','T10WOOL',40,5,'T10P1')")
        Sql("insert into creditmaterial values ('T10W','T10S','05/04/2026','T10CAT','T10WOOL',2.5,'L10','T10-OS','T10S')")
        Dim main As New prntrec
        Fire(main.Dlegr, "Click")
        main.Dispose()
        Dim f = My.Forms.Material_Purchase_and_Issue_Report
        f.cmbitem.Text = "T10CAT"
        f.cmbsubitem.Text = "T10WOOL"
        f.Datfrom.Value = New Date(2026, 4, 1)
        f.Datto.Value = New Date(2026, 4, 30)
        f.CheckBox3.Checked = True
        Fire(f.Button7, "Click")
        ' The running balance goes 0+40=40, then 40-12.5=27.5, then 27.5+2.5=30. The total row
        ' carries 12.5 out, 40+2.5=42.5 in and 30 closing.
        Dim ledger = {"01/04/2026|T10P1|T10SUP#T10WOOL|0.000|40|0|0|0|0|40.000", "02/04/2026|9101|T10W#T10WOOL|40.000|0|0|12.5|0|0|27.500",
                      "05/04/2026|T10S|T10W#T10WOOL|27.500|0|0|0|0|2.5|30.000", "30/04/2026|Total|T10CAT|--|--|12.5|--|42.5|--|30.000"}
        Assert.Equal(ledger, Rows(f.ListView1))
        ' After the ledger run, the materials quantity reads the closing 30 instead of 100, and
        ' every other column is unchanged.
        Assert.Equal("T10CAT|T10WOOL|30|Kg.|T10W|5|2|5101|5", String.Join("|", Sql("select * from materials where material='T10CAT'").Rows.Cast(Of DataRow).Single().ItemArray))
        Fire(f.Button1, "Click")
        Dim xl = Report(" Mat_Pur_")
        Assert.Equal("|||Opn.Bal.|Pur.Qnt.|Dyg.Iss.|Weav.Iss.|Dyg.Rec.|Weav.Rec.|Clos.Bal.", xl(6))
        Assert.Equal(ledger, xl.Skip(7).ToArray())
        f.Close()
    End Sub
    <Fact>
    Public Sub DyerLedgersRunIssuesAgainstReceipts()
        Sql("delete from dyngissu where item='T10YARN'")
        Sql("delete from dyngrec where item='T10YARN'")
        ' 20 is issued on challan 9151 and 18 received against it; the second pair of tables gets
        ' 10 issued and 9 received.
        Sql("insert into dyngissu values ('T10DYR','03/04/2026','9151','T10YARN','T10BLUE',20,'T10 ROAD','10/04/2026','T10-OS','','5')")
        Sql("insert into dyngrec values ('T10DYR','9151','08/04/2026','9152','T10PO','T10YARN','T10BLUE','0.5',18,18,'5','','T10-OS')")
        Sql("delete from dyngissu2 where item='T10YARN'")
        Sql("delete from dyngrec2 where item='T10YARN'")
        Sql("insert into dyngissu2 values ('T10DYR','04/04/2026','9153','T10YARN','T10BLUE',10,'T10 ROAD','10/04/2026','T10-OS','')")
        Sql("insert into dyngrec2 values ('T10DYR','9153','09/04/2026','9154','','T10YARN','T10BLUE','0',9,9,'5','')")
        Dim main As New prntrec
        Fire(main.Dlegr, "Click")
        main.Dispose()
        Dim f = My.Forms.Material_Purchase_and_Issue_Report
        f.RadioButton2.Checked = True
        f.cmbitem.Text = "T10YARN"
        f.cmbsubitem.Text = "T10BLUE"
        f.Datfrom.Value = New Date(2026, 4, 1)
        f.Datto.Value = New Date(2026, 4, 30)
        Fire(f.Button7, "Click")
        ' With RadioButton2 the first pair is read: 20 out and 18 back leave 2 Dr. A receipt row
        ' shows the item with the receipt's '0.5' field after "#".
        Assert.Equal({"03/04/2026|9151|T10DYR|T10-OS|20|0|20.000|Dr.", "08/04/2026|9152|T10YARN # 0.5|T10PO|0|18|2.000|Dr.", "30/04/2026|Total|T10YARN|--|20|18|2.000|Dr."}, Rows(f.ListView1))
        f.RadioButton3.Checked = True
        f.cmbitem.Text = "T10YARN"
        f.cmbsubitem.Text = "T10BLUE"
        Fire(f.Button7, "Click")
        ' RadioButton3 reads the second pair: 10 out and 9 back leave 1 Dr.
        Assert.Equal({"04/04/2026|9153|T10DYR|0.000|10|0|10.000|Dr.", "09/04/2026|9154|T10DYR # 0|10.000|0|9|1.000|Dr.", "30/04/2026|Total|T10YARN|--|10|9|1.000|Dr."}, Rows(f.ListView1))
        f.Close()
    End Sub
    <Fact>
    Public Sub PurchaseLedgerOpensASecondChallanOfTheFirstDayOnTheBalanceBeforeIt()
        Sql("delete from purchasematerial where material='T10TWO'")
        ' Two challans come in on the same first day, 40 and then 10.
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,chno) values ('01/04/2026','T10SUP','T10TWO','T10SUB',40,5,'T10P1'), ('01/04/2026','T10SUP','T10TWO','T10SUB',10,5,'T10P2')")
        Dim main As New prntrec
        Fire(main.Dlegr, "Click")
        main.Dispose()
        Dim f = My.Forms.Material_Purchase_and_Issue_Report
        f.cmbitem.Text = "T10TWO"
        f.cmbsubitem.Text = "T10SUB"
        f.Datfrom.Value = New Date(2026, 4, 1)
        f.Datto.Value = New Date(2026, 4, 30)
        Fire(f.Button7, "Click")
        ' The second challan opens on the first's 40, not 0, and closes on 50. The total row shows
        ' 0 out and 50 in.
        Assert.Equal({"01/04/2026|T10P1|T10SUP#T10SUB|0.000|40|0|0|0|0|40.000", "01/04/2026|T10P2|T10SUP#T10SUB|40.000|10|0|0|0|0|50.000",
                      "30/04/2026|Total|T10TWO|--|--|0|--|50|--|50.000"}, Rows(f.ListView1))
        f.Close()
    End Sub

    ' An issue of 20 and a receipt of 5 before the period, an issue of 10 in it: the total row nets
    ' the earlier receipt once and closes on the running balance, 25.
    <Fact>
    Public Sub DyerLedgersWithOnlyIssuesInThePeriodCloseOnTheBalance()
        Sql("delete from dyngissu where item='T10YRN'")
        Sql("delete from dyngrec where item='T10YRN'")
        Sql("delete from dyngissu2 where item='T10YRN'")
        Sql("delete from dyngrec2 where item='T10YRN'")
        ' Before the period 20 is issued and 5 received; within it 10 is issued, the same for both
        ' pairs of tables.
        Sql("insert into dyngissu values ('T10DYR','03/03/2026','9161','T10YRN','T10RED',20,'','','T10-OS','','5'), ('T10DYR','03/04/2026','9163','T10YRN','T10RED',10,'','','T10-OS','','5')")
        Sql("insert into dyngrec values ('T10DYR','9161','05/03/2026','9162','','T10YRN','T10RED','0',5,5,'5','','T10-OS')")
        Sql("insert into dyngissu2 values ('T10DYR','03/03/2026','9171','T10YRN','T10RED',20,'','','T10-OS',''), ('T10DYR','03/04/2026','9173','T10YRN','T10RED',10,'','','T10-OS','')")
        Sql("insert into dyngrec2 values ('T10DYR','9171','05/03/2026','9172','','T10YRN','T10RED','0',5,5,'5','')")
        Dim main As New prntrec
        Fire(main.Dlegr, "Click")
        main.Dispose()
        Dim f = My.Forms.Material_Purchase_and_Issue_Report
        f.Datfrom.Value = New Date(2026, 4, 1)
        f.Datto.Value = New Date(2026, 4, 30)
        For Each rb In {f.RadioButton2, f.RadioButton3}
            rb.Checked = True
            f.cmbitem.Text = "T10YRN"
            f.cmbsubitem.Text = "T10RED"
            Fire(f.Button7, "Click")
            ' Both ledgers end on 20-5+10=25, with the earlier receipt taken off once.
            Assert.Equal("30/04/2026|Total|T10YRN|--|25|0|25.000|Dr.", Rows(f.ListView1).Last())
        Next
        f.Close()
    End Sub
    <Fact>
    Public Sub StockSummaryByQualityAndSizeChart()
        Sql("delete from finishedstock where baleno like 'T10B%'")
        Sql("delete from purchase where baleno like 'T10B%'")
        Sql("delete from sizescale where msize='T10M'")
        ' Each entry is bale, colour, pieces and day of month. T10B3 has 0 pieces.
        For Each p In {"T10B1|T10IVORY|1|03", "T10B2|T10NAVY|1|04", "T10B3|T10NAVY|0|04"}.Select(Function(x) x.Split("|"c))
            ' @p0 to @p3 take the extra arguments in order.
            Sql("insert into finishedstock values ('T10-PO',@p0,'T10PQ','T10PD','5x8',@p1,'RECT',@p2,'F','','',@p3,'1')", p(0), p(1), p(2), p(3) & "/06/2026")
            ' Every bale gets a purchase row at rate 100 with a deduction of 50.
            Sql("insert into purchase values ('T10-PO',@p1,'9171',@p0,'T10SUP','T10PQ','T10PD','5x8','RED',100,'F',50,'RECT','T10 ROAD','3','26','1')", p(0), p(3) & "/06/2026")
        Next
        ' Size 5x8 is charted under T10M.
        Sql("insert into sizescale values ('5x8','T10M','T10Y')")
        Dim reg As New Bazar_Regester
        Dim qualities As String() = Nothing, designs As String = "", colours As String = "", summary As String = "", chart As String() = Nothing
        Run(Sub() Fire(reg.Button5, "Click"), onDialog:=Sub(d)
                                                              Dim r = DirectCast(d, pur_report)
                                                              qualities = r.cmbqlity.Items.Cast(Of String).ToArray()
                                                              r.Datfrom.Value = New Date(2026, 6, 1)
                                                              r.Datto.Value = New Date(2026, 6, 30)
                                                              r.cmbqlity.SelectedIndex = r.cmbqlity.Items.IndexOf("T10PQ")
                                                              designs = String.Join("|", r.cmbdegn.Items.Cast(Of String))
                                                              ' Picking the one design fills the colour list with
                                                              ' both colours.
                                                              r.cmbdegn.SelectedIndex = 0
                                                              colours = String.Join("|", r.cmbcolor.Items.Cast(Of String))
                                                              r.cmbdegn.Text = ""
                                                              r.cmbcolor.Text = ""
                                                              Fire(r.Button3, "Click")
                                                              summary = String.Join("|", CType(r.BindingSource.DataSource, List(Of classPayReport)).Select(Function(x) x.Pcs & ";" & x.Area & ";" & x.GrossAmount & ";" & x.NetAmount & ";" & x.AvgRate))
                                                              ' With CheckBox5 checked and size T10M, the result
                                                              ' is a chart with one count per colour.
                                                              r.CheckBox5.Checked = True
                                                              r.cmbsize.Text = "T10M"
                                                              Fire(r.Button3, "Click")
                                                              chart = Rows(r.ListView)
                                                              Fire(r.Button1, "Click")
                                                              r.Close()
                                                          End Sub)
        Assert.Contains("T10PQ", qualities)
        Assert.Equal("T10PD / T10IVORY|T10NAVY", designs & " / " & colours)
        ' Two pieces counted (T10B3 has 0) give area 2×40=80 and gross 2×40×100=8000. The net is
        ' 8000-2×50=7900, and the average rate is 7900/80=98.75.
        Assert.Equal("2;80.00;8000.00;7900.00;98.75", summary)
        Assert.Equal({"T10M|1|1|2"}, chart)
        ' The printed chart, from its fourth line, has a header with the colour count and one row
        ' per size.
        Assert.Equal({"Size|T10IVORY|T10NAVY|Tot.Color: 2", "T10M|1|1|2"}, Report(" stock_chart_qnty_").Skip(3).ToArray())
        reg.Dispose()
    End Sub

    ' Quality and size chosen, design and colour blank: by design and by colour each list the one
    ' design / colour. Deductions 10 and 30 add to a penalty of 40; the third bale has no purchase
    ' row, so it adds its area and no amount.
    <Fact>
    Public Sub StockSummaryByDesignAndColourTakesQualityWithSizeAndSumsPenalties()
        Sql("delete from finishedstock where baleno like 'T10C%'")
        Sql("delete from purchase where baleno like 'T10C%'")
        Sql("delete from sizescale where msize='T10CM'")
        For Each b In {"T10C1", "T10C2", "T10C3"}
            ' Three bales of one piece each, all the same quality, design, colour and size.
            Sql("insert into finishedstock values ('T10-PO',@p0,'T10CQ','T10CD','5x8','T10CRED','RECT','1','F','','','05/06/2026','1')", b)
        Next
        ' Only T10C1 and T10C2 have purchase rows, with deductions 10 and 30.
        Sql("insert into purchase values ('T10-PO','05/06/2026','9172','T10C1','T10SUP','T10CQ','T10CD','5x8','T10CRED',100,'F',10,'RECT','','3','26','1'), ('T10-PO','05/06/2026','9172','T10C2','T10SUP','T10CQ','T10CD','5x8','T10CRED',100,'F',30,'RECT','','3','26','1')")
        Sql("insert into sizescale values ('5x8','T10CM','T10CY')")
        Dim reg As New Bazar_Regester
        Dim rows As New List(Of String)
        Run(Sub() Fire(reg.Button5, "Click"), onDialog:=Sub(d)
                                                              Dim r = DirectCast(d, pur_report)
                                                              r.Datfrom.Value = New Date(2026, 6, 1)
                                                              r.Datto.Value = New Date(2026, 6, 30)
                                                              r.cmbqlity.Text = "T10CQ"
                                                              r.cmbsize.Text = "T10CM"
                                                              ' Each check box's result is read in turn, so the
                                                              ' two views can be compared.
                                                              For Each c In {r.CheckBox3, r.CheckBox4}
                                                                  c.Checked = True
                                                                  Run(Sub() Fire(r.Button3, "Click"))
                                                                  rows.AddRange(CType(r.BindingSource.DataSource, List(Of classPayReport)).Select(Function(x) x.Pcs & ";" & x.Area & ";" & x.GrossAmount & ";" & x.Penalty & ";" & x.NetAmount))
                                                              Next
                                                              r.Close()
                                                          End Sub)
        ' Both views give 3 pieces and area 3×40=120, with gross 2×40×100=8000 from the two
        ' purchased bales. The penalty is 10+30=40 and the net 7960.
        Assert.Equal({"3;120.00;8000.00;40;7960.00", "3;120.00;8000.00;40;7960.00"}, rows)
        reg.Dispose()
    End Sub

    ' By Size with a size, a design and a colour but no quality: the colour's one piece is totalled.
    <Fact>
    Public Sub StockSummaryBySizeTakesDesignAndColourWithoutQuality()
        Sql("delete from finishedstock where baleno like 'T10B%'")
        Sql("delete from purchase where baleno like 'T10B%'")
        ' The scale row for 6.6x9.6 is also cleared, so the foot-mark size added later is the only
        ' one.
        Sql("delete from sizescale where msize='T10M' or fsize='6.6x9.6'")
        For Each p In {"T10B1|T10IVORY", "T10B2|T10NAVY"}.Select(Function(x) x.Split("|"c))
            Sql("insert into finishedstock values ('T10-PO',@p0,'T10PQ','T10PD','5x8',@p1,'RECT',1,'F','','','03/06/2026','1')", p(0), p(1))
            Sql("insert into purchase values ('T10-PO','03/06/2026','9171',@p0,'T10SUP','T10PQ','T10PD','5x8','RED',100,'F',50,'RECT','T10 ROAD','3','26','1')", p(0))
        Next
        Sql("insert into sizescale values ('5x8','T10M','T10Y')")
        Dim r As New pur_report
        r.Show()
        r.Datfrom.Value = New Date(2026, 6, 1)
        r.Datto.Value = New Date(2026, 6, 30)
        ' CheckBox2 is By Size, with the size, design and colour set and the quality left blank.
        r.CheckBox2.Checked = True
        r.cmbsize.Text = "T10M"
        r.cmbdegn.Text = "T10PD"
        r.cmbcolor.Text = "T10IVORY"
        Fire(r.Button3, "Click")
        Dim summary = CType(r.BindingSource.DataSource, List(Of classPayReport)).Select(Function(x) x.Pcs & ";" & x.Area & ";" & x.GrossAmount & ";" & x.Penalty & ";" & x.NetAmount).ToArray()
        ' A standard size written with foot marks cannot be read as a number: the report says so, with a size chosen or not.
        Sql("insert into sizescale values ('6.6x9.6','6''x9''','T10Y')")
        Sql("insert into finishedstock values ('T10-PO','T10B3','T10PQ','T10PD','6.6x9.6','T10IVORY','RECT',1,'F','','','03/06/2026','1')")
        r.cmbsize.Text = "6'x9'"
        Said.Clear()
        ' The size is tried once chosen and once blank. Each try gives one message naming 6', two
        ' in all.
        Run(Sub() Fire(r.Button3, "Click"))
        r.cmbsize.Text = ""
        Run(Sub() Fire(r.Button3, "Click"))
        r.Close()
        ' Only the ivory bale counts: 1 piece, 40 area, 4000 gross, 50 penalty and 3950 net.
        Assert.Equal({"1;40.00;4000.00;50;3950.00"}, summary)
        Assert.Equal(2, Said.Count)
        Assert.All(Said, Sub(m) Assert.Contains("6'", m))
    End Sub
End Class
