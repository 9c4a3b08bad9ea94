Imports System.IO

''' <summary>Material issue, returns, gate pass, edits, stock statement, registers, ledgers and the stock summary (issue 10).</summary>
Public Class MaterialIssueTests
    Public Sub New()
        Start()
    End Sub

    ' Weaver T10W, slip T10S on order T10-OS line 1: 2 pieces T10Q / T10D / T10RED 5x8 feet; setting
    ' 0.5 (+0.1 wastage) of T10CAT / T10WOOL a unit of area; 100 in stock, lot L10 with 100.
    Private Sub Slip()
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
        Sql("insert into materials values ('T10CAT','T10WOOL',100,'Kg.','T10W','5','2','5101','5')")
        Sql("insert into materials2 (material,submaterial,lotno,quantity) values ('T10CAT','T10WOOL','L10',100)")
        Sql("insert into materialsetting2 (quality, design, material, submaterial, quantity, wastage) values ('T10Q','T10D','T10CAT','T10WOOL',0.5,0.1)")
        Sql("insert into issueorder values ('T10W','T10-OS','01/04/2026',2,'1','T10S','F','1','2','30/04/2026','5x8','5x8','','','')")
        Sql("insert into isudetails values ('T10W','T10-OS','T10S','T10Q','T10D','T10RED','1','10','0')")
        Sql("insert into map (quality, design, colour, siz, mapno) values ('T10Q','T10D','T10RED','5x8','T10M1'), ('T10Q','T10D','T10RED','5x8','T10M2')")
    End Sub

    ' An issue of 12.5 T10CAT / T10WOOL (shade L10) on slip T10S, G.P. No 9101, 02/04/2026.
    Private Sub Issued()
        Sql("insert into issuedmaterial values ('T10W','T10-OS','T10S','9101','02/04/2026','T10CAT','T10WOOL',12.5,'L10','5',0)")
    End Sub

    Private Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' Rows of the newest Excel file in XL_report whose name starts with prefix, cells joined by "|".
    Private Function Report(prefix As String) As String()
        Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_report")
        Return File.ReadAllLines(Directory.GetFiles(dir, prefix & "*").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()).Select(Function(l) l.Replace(vbTab, "|").TrimEnd("|"c)).ToArray()
    End Function

    Private Function Stock() As String
        Return Sql("select quantity from materials where material='T10CAT'").Rows(0)(0) & "|" &
               Sql("select quantity from materials2 where material='T10CAT' and lotno='L10'").Rows(0)(0)
    End Function

    ' The issue screen as the main window opens it, with slip T10S found.
    Private Function IssueScreen() As Issuematerial2
        Dim main As New prntrec
        Fire(main.IssueMaterialToolStripMenuItem, "Click")
        Dim f = My.Forms.Issuematerial2
        f.txtslipno.Text = "T10S"
        Fire(f.Button9, "Click")
        Return f
    End Function

    <Fact>
    Public Sub IssueAgainstSlipSavesLinesAndLowersStock()
        Slip()
        Dim f = IssueScreen()
        Assert.Equal("T10W|T10-OS", f.txtissueto.Text & "|" & f.txtordno.Text)
        Assert.Equal({"T10Q|T10D|T10RED|5x8|80|2|1"}, Rows(f.ListView1))
        Assert.Equal({"T10CAT|T10WOOL|48.0|100.00|0.00|0.00"}, Rows(f.ListView4))
        Dim gp = CInt(Sql("select ifnull(max(challan * 1), 0) + 1 from issuedmaterial").Rows(0)(0))
        Assert.Equal(CStr(gp), f.txtinvoice.Text)
        f.ListView4.Items(0).Selected = True
        Assert.Equal("48.000", f.txtqnty.Text)
        f.txtcolor.Text = "L10"
        Run(Sub() Fire(f.btnAdd, "Click"))
        Assert.Equal({"T10CAT|T10WOOL|48.000|L10|"}, Rows(f.ListView1save))
        Run(Sub() Fire(f.btnissue, "Click"))
        Dim row = Sql("select id, osno, slipno, challan, material, submaterial, quantity, remarks from issuedmaterial where id='T10W'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("T10W|T10-OS|T10S|" & gp & "|T10CAT|T10WOOL|48|L10", String.Join("|", row.ItemArray))
        Assert.Equal("52|100", Stock())
        Assert.Equal(CStr(gp + 1), f.txtinvoice.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MapNumbersAreGivenPieceByPiece()
        Slip()
        Dim f = IssueScreen()
        f.CheckBox2.Checked = True
        Fire(f.Button9, "Click")
        Assert.Equal({"T10Q|T10D|T10RED|5x8|40.00|1|1", "T10Q|T10D|T10RED|5x8|40.00|1|2"}, Rows(f.ListView1))
        f.CheckBox1.Checked = True
        Assert.True(f.TextBox1.Visible And f.butmap.Visible And Not f.btnAdd.Visible)
        f.ListView1.Items(0).Selected = True
        f.TextBox1.Text = "T10M1"
        Said.Clear()
        Run(Sub() Fire(f.butmap, "Click"))
        f.CheckBox3.Checked = True
        Fire(f.Button9, "Click")
        Assert.Equal({"T10Q|T10D|T10RED|5x8|40.00|1|2"}, Rows(f.ListView1))
        f.ListView1.Items(0).Selected = True
        f.TextBox1.Text = "T10M2"
        Run(Sub() Fire(f.btnissue, "Click"))
        Assert.Equal({"T10S|T10W|T10M1|T10Q|T10D|T10RED|5x8|1", "T10S|T10W|T10M2|T10Q|T10D|T10RED|5x8|2"},
                     Sql("select slipno, id, mapno, quality, design, colour, siz, sno from mapno where slipno='T10S' order by mapno").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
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
        Assert.Equal({"T10CAT|T10WOOL|48.0|100.00|12.50|0.00"}, Rows(f.ListView4))
        Fire(f.btnshowissuedmate, "Click")
        Assert.Equal({"02/04/2026|T10CAT|T10WOOL|12.5|9101"}, Rows(f.ListView1save))
        Fire(f.btnprint, "Click")
        Dim xl = Report("Issue Material_")
        Assert.Equal("|02/04/2026|T10CAT|T10WOOL|12.5|9101", xl(10))
        Assert.Equal("||Total||12.5", xl(13))
        Fire(f.btnShowDetails, "Click")
        Assert.Equal({"T10CAT|12.5"}, Rows(f.ListView1save))
        Dim pass As String() = Nothing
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
        For Each b In {f.Button1, f.btnedit, f.Button6, f.Button8, f.Button5}
            Run(Sub() Fire(b, "Click"), onDialog:=Sub(d)
                                                      names.Add(d.GetType().Name)
                                                      d.DialogResult = DialogResult.Yes
                                                  End Sub)
        Next
        Assert.Equal({"Creatematerial", "Editissuematerials", "Material_report", "Form7", "MessageBoxForm", "DebitCreditMaterials"}, names)
        Assert.False(f.Visible)
    End Sub
End Class
