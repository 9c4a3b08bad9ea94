Imports System.IO

''' <summary>Party ledgers, payment entry and payment lists (issue 17).</summary>
Public Class PaymentTests
    Public Sub New()
        Start()
    End Sub

    ' Carpet supplier T17SUP: opening balance 100 (01/08/2026), challan 171 of one 5x8 feet carpet at 10
    ' (400, 20 deducted in remarks) on 02/08/2026, payment T17-1 of 150 on 03/08/2026.
    Private Sub Carpets()
        Sql("delete from purchase where sid='T17SUP'")
        Sql("delete from payments where id like 'T17%'")
        Sql("delete from netbal where id like 'T17%'")
        Sql("insert into purchase values ('OS17','02/08/2026','171','T17A','T17SUP','Q17','D17','5x8','RED',10,'F',20,'RECT','','0','26','1')")
        Sql("insert into netbal values ('T17SUP','01/08/2026',100,'Opn.Balance','Purchase Carpet')")
        Sql("insert into payments values ('03/08/2026','T17-1','By Cash',150,'T17SUP','171','adv','Purchase Carpet','03/08/2026')")
    End Sub

    ' The form as the main window's Payment Report opens it, for August 2026 in the given mode.
    Private Function Opened(Optional mode As RadioButton = Nothing) As Payment_summery
        Dim f As New Payment_summery
        f.Show()
        If mode IsNot Nothing Then mode.Checked = True
        f.Datfrom.Value = New Date(2026, 8, 1)
        f.Datto.Value = New Date(2026, 8, 31)
        Return f
    End Function

    Private Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    <Fact>
    Public Sub CarpetLedgerShowsPurchasesLessPaymentsAndOpensTheBill()
        Carpets()
        Dim f = Opened()
        f.CheckBox4.Checked = False
        Fire(f.Button2, "Click")
        Dim mine = f.ListView1.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(1).Text = "T17SUP")
        Assert.Equal("T17SUP|0|400|170|100|330", String.Join("|", mine.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(6).Select(Function(s) s.Text)))
        mine.Selected = True
        Fire(f.ListView1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal({"01/08/2026|Opening Balance|Opn.Bal.|100|0.00|0.00|100|100",
                      "02/08/2026|5x8/D17/Q17/1 Pcs|171|400|20|0|380|480",
                      "03/08/2026|Pyt.Aganst P.Carpet  adv|T17-1|0|150|0|0|330"}, Rows(f.ListView1))
        f.ListView1.Items(1).Selected = True
        Dim bill As String = ""
        Run(Sub() Fire(f.ListView1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)), onDialog:=Sub(d)
                                                                                                                   bill = d.GetType().Name & " " & CType(d, Editpurchasecarpet).cmbchallan.Text
                                                                                                                   d.Close()
                                                                                                               End Sub)
        Assert.Equal("Editpurchasecarpet 171", bill)
        f.Close()
    End Sub

    <Fact>
    Public Sub PayAddToListSavesPaymentsAndOpeningBalance()
        Carpets()
        Sql("delete from payments where id='T17SUP'")
        Dim f = Opened()
        Fire(f.Button6, "Click")
        f.cmbnam.SelectedItem = "T17SUP"
        Assert.Equal("Cr|480.00", f.lbldr_cr.Text & "|" & f.lblamt.Text)
        f.cmbbilno.Text = "171" : f.txtAmt.Text = "150" : f.txtDdno.Text = "T17-2" : f.txtRemarks.Text = "adv"
        f.DateTimePicker2.Value = New Date(2026, 8, 2)
        Fire(f.Button7, "Click")
        f.CheckBox3.Checked = True
        f.txtAmt.Text = "30"
        Fire(f.Button7, "Click")
        Run(Sub() Fire(f.btnSave, "Click"))
        Assert.Equal({"02/08/2026|T17-2|By Cash|150|T17SUP|171|adv|Purchase Carpet|02/08/2026", "02/08/2026|T17-2|By Cash|-30|T17SUP|171|adv|Purchase Carpet|02/08/2026"},
                     Sql("select * from payments where id='T17SUP' order by amount desc").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Assert.Equal("Cr|360.00", f.lbldr_cr.Text & "|" & f.lblamt.Text)
        f.RadioButton6.Checked = True
        f.txtAmt.Text = "75"
        Fire(f.Button7, "Click")
        Run(Sub() Fire(f.btnSave, "Click"))
        Assert.Equal("T17SUP|02/08/2026|-75|Opn.Balance|Purchase Carpet", String.Join("|", Sql("select * from netbal where id='T17SUP' and amount < 0").Rows(0).ItemArray))
        f.Close()
    End Sub

    <Fact>
    Public Sub VoucherIsFoundUpdatedAndDeleted()
        Carpets()
        Dim f = Opened()
        f.CheckBox4.Checked = False
        f.cmbnam.Text = "T17SUP"
        Fire(f.Button2, "Click")
        f.ListView1.Items(2).Selected = True
        Fire(f.ListView1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal("T17-1|03/08/2026|150|adv|171", String.Join("|", f.txtmemono.Text, f.txtdat.Text, f.txtamount.Text, f.txtremrk.Text, f.txtbilno.Text))
        f.txtamount.Text = "120" : f.txtnewdat.Text = "04/08/2026"
        Run(Sub() Fire(f.btnUpdate, "Click"))
        Assert.Equal("04/08/2026|120", String.Join("|", Sql("select dat, amount from payments where id='T17SUP'").Rows(0).ItemArray))
        f.txtdat.Text = "04/08/2026"
        Run(Sub() Fire(f.Button12, "Click"))
        Assert.Equal(0, Sql("select * from payments where id='T17SUP'").Rows.Count)
        Assert.Equal("480", f.ListView1.Items(f.ListView1.Items.Count - 1).SubItems(7).Text)
        f.Close()
    End Sub
End Class
