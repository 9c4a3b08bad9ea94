''' <summary>Maps (Map_Details, Edit_Map_Details2) and item bills (Map_Details2, Edit_Map_Details).</summary>
Public Class MapsAndBillsTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so Said is emptied before every test and message
    ''' checks see only that test's messages.
    ''' </summary>
    Public Sub New()
        Start()
        Said.Clear()
    End Sub

    Private Shared Function Col(query As String, ParamArray values() As Object) As List(Of String)
        ' Each result row becomes its column values joined by "|", so whole rows can be compared
        ' as strings.
        Return Sql(query, values).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    ''' <summary>Runs the step that opens a dialog, runs the script on it (message boxes answered Yes), closes and disposes it.</summary>
    Private Shared Sub OnDialog(open As Action, script As Action(Of Form))
        ' Script exceptions are stored because they are raised inside the dialog's own callback;
        ' they are rethrown once Run has returned.
        Dim failed As Exception = Nothing, started = False, dialog As Form = Nothing
        ' Forms open beforehand, such as a bill window that is already showing, are remembered so
        ' they are never taken as the new dialog.
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Run(open, DialogResult.Yes, Sub(d)
                                        ' Windows from other assemblies, such as message boxes,
                                        ' are answered Yes and left to close.
                                        If d.GetType().Assembly IsNot GetType(prntrec).Assembly Then d.DialogResult = DialogResult.Yes : Return
                                        ' Only the first new application dialog gets the script;
                                        ' dialogs it opens in turn are handled by nested OnDialog
                                        ' calls.
                                        If started OrElse before.Contains(d) Then Return
                                        started = True
                                        dialog = d
                                        ' BeginInvoke runs the script after the dialog has
                                        ' finished showing, inside its message loop; the Close at
                                        ' the end ends that modal loop.
                                        d.BeginInvoke(New Action(Sub()
                                                                     Try
                                                                         script(d)
                                                                     Catch ex As Exception
                                                                         failed = ex
                                                                     End Try
                                                                     ' Close runs even when the script throws, so Run can
                                                                     ' return and the failure is reported.
                                                                     d.Close()
                                                                 End Sub))
                                    End Sub)
        ' Closing a modal dialog does not dispose it, so that is done here.
        dialog?.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>Fires a main window item; the dialog it opens gets the script.</summary>
    Private Shared Sub FromMain(item As Func(Of prntrec, Object), script As Action(Of Form))
        Dim main As New prntrec
        OnDialog(Sub() Fire(item(main), "Click"), script)
        main.Dispose()
    End Sub

    ''' <summary>Vendors > Make Bill: the Map_Details2 window it shows.</summary>
    Private Shared Function MakeBill() As Map_Details2
        Dim main As New prntrec
        Fire(main.SplitVendorOrderToolStripMenuItem, "Click")
        ' The main window is disposed once the bill window is open; the bill window stays up and
        ' is found among the open forms.
        main.Dispose()
        Return Application.OpenForms.OfType(Of Map_Details2).Single()
    End Function

    ''' <summary>Fills an item bill line: quality (picked, so its HSN comes in), size, pieces, rate per unit, GST.</summary>
    Private Shared Sub Line(b As Map_Details2, bill As String, quality As String, size As String, pcs As String, rate As String, unit As String)
        ' Party T6P and order T6-O are fixed, so cleanup and queries need only the bill number to
        ' tell the lines apart.
        b.txtchallan.Text = bill : b.txtid.Text = "T6P" : b.cmbodno.Text = "T6-O"
        b.cmbqlt2.SelectedItem = quality
        b.cmbdsgn.Text = "D6" : b.cmbcolor.Text = "Red" : b.cmbsize.Text = size
        b.txtqnty.Text = pcs : b.cmbrat.Text = rate : b.cmbratin.Text = unit : b.cmbgst.Text = "5"
        ' Enter on cmbsipto comes before the Button3 click that saves the line.
        Fire(b.cmbsipto, "KeyDown", New KeyEventArgs(Keys.Enter))
        Fire(b.Button3, "Click")
    End Sub

    Private Shared Sub Bills()
        ' Earlier T6P lines are removed from all three bill tables, and quality T6Q is given
        ' collection number 5701, which is then expected in the HSN column.
        For Each t In {"finiss", "finiss2", "wasrec"}
            Sql("delete from " & t & " where id='T6P'")
        Next
        Sql("delete from collection where quality='T6Q'")
        Sql("insert into collection (collectionno, quality) values ('5701','T6Q')")
    End Sub

    <Fact>
    Public Sub MapDetailsSavesEachMovementAndItsEditorMovesTheMap()
        ' Map rows and movement rows from earlier runs are removed so each table can be checked
        ' for exactly one row.
        Sql("delete from map where mapno like 'T6-%'")
        For Each t In {"maporder", "maprec", "mapissu", "mapretweav"}
            Sql("delete from " & t & " where gpno like 'T6M%'")
        Next
        FromMain(Function(m) m.Maporder,
                 Sub(d)
                     Dim f = DirectCast(d, Map_Details)
                     Dim modes = {f.RadioButton1, f.RadioButton2, f.RadioButton3, f.RadioButton4}
                     ' Each of the four modes saves the same line under its own challan, T6M0 to
                     ' T6M3, which gives one row in each movement table.
                     For k = 0 To 3
                         modes(k).Checked = True
                         f.txtchallan.Text = "T6M" & k : f.txtid.Text = "T6W" : f.cmbodno.Text = "T6-O" : f.cmbqlty.Text = "Q6" : f.cmbdsgn.Text = "D6"
                         f.cmbcolor.Text = "Red" : f.cmbsize.Text = "5x8" : f.txtqnty.Text = "1" : f.txtmapno.Text = "T6-1" : f.cmbtype.Text = "MAP FULL" : f.txtordno.Text = "S6"
                         Fire(f.Button3, "Click")
                     Next
                     Assert.Equal(1, f.listview1.Items.Count)
                     ' The second mode with challan T6M1 points the editor at the receipt saved on
                     ' pass k = 1.
                     f.RadioButton2.Checked = True
                     f.txtchallan.Text = "T6M1"
                     OnDialog(Sub() Fire(f.btnremove, "Click"),
                              Sub(e)
                                  Dim ed = DirectCast(e, Edit_Map_Details2)
                                  ed.cmbchno.SelectedItem = "T6M1"
                                  Fire(ed.Button1, "Click")
                                  ed.listview1.Items(0).Selected = True
                                  ' The editor is expected to show the order number S6 in its
                                  ' txtmapno box.
                                  Assert.Equal("S6", ed.txtmapno.Text)
                                  ed.txtmpno.Text = "T6-2"
                                  Fire(ed.btnupdate, "Click")
                              End Sub)
                 End Sub)
        ' All four tables keep the saved line, but only maprec carries the new map number T6-2.
        For Each t In {"maporder", "maprec", "mapissu", "mapretweav"}
            Assert.Equal({Format(Today, "dd/MM/yyyy") & "|T6W|T6-O|" & If(t = "maprec", "T6-2", "T6-1") & "|Q6|D6|Red|5x8|1|MAP FULL|S6"},
                         Col("select dat,id,osno,tno,qulty,design,color,siz,pcs,maptype,ordno from " & t & " where gpno like 'T6M%'"))
        Next
        ' The map table is expected to end with one row for the line, under the edited number
        ' T6-2.
        Assert.Equal({"Q6|D6|Red|5x8|T6-2"}, Col("select quality,design,colour,siz,mapno from map where mapno like 'T6-%'"))
    End Sub

    <Fact>
    Public Sub MapReceiptNeedsAMapNoAndDeletingItDropsTheMap()
        Sql("delete from map where mapno='T6-9'")
        Sql("delete from maprec where gpno='T6R'")
        FromMain(Function(m) m.Maporder,
                 Sub(d)
                     Dim f = DirectCast(d, Map_Details)
                     f.RadioButton2.Checked = True
                     f.txtchallan.Text = "T6R" : f.txtid.Text = "T6W" : f.cmbqlty.Text = "Q6"
                     ' This first save has no map number, so it should only raise "Please Enter
                     ' Map No"; the save that follows includes T6-9.
                     Fire(f.Button3, "Click")
                     f.txtmapno.Text = "T6-9"
                     Fire(f.Button3, "Click")
                     OnDialog(Sub() Fire(f.btnremove, "Click"),
                              Sub(e)
                                  Dim ed = DirectCast(e, Edit_Map_Details2)
                                  ed.cmbchno.SelectedItem = "T6R"
                                  Fire(ed.Button1, "Click")
                                  ed.listview1.Items(0).Selected = True
                                  ' Deleting the receipt line must remove both its maprec row and
                                  ' the T6-9 map entry.
                                  Fire(ed.btndelete, "Click")
                              End Sub)
                 End Sub)
        Assert.Contains(Said, Function(s) s.Contains("Please Enter Map No"))
        Assert.Empty(Col("select * from maprec where gpno='T6R'"))
        Assert.Empty(Col("select * from map where mapno='T6-9'"))
    End Sub

    <Fact>
    Public Sub SaleItemBillSavesLinesWithHsnAndAmountAndShowsThem()
        Bills()
        Dim b = MakeBill()
        Try
            Assert.Equal("Sale Item Bill", b.Label1.Text)
            ' The empty bill number raises a message box, hence the Run wrapper; nothing may reach
            ' finiss.
            Run(Sub() Line(b, "", "T6Q", "5x8", "2", "10", "Feet"))
            Assert.Empty(Col("select * from finiss where id='T6P'"))
            Line(b, "T6B1", "T6Q", "5x8", "2", "10", "Feet")
            Line(b, "T6B1", "T6Q", "", "3", "7", "Kg.")
            Line(b, "T6B2", "T6Q", "4x6", "1", "10", "Feet")
            Assert.Equal({"T6B1|1|1|T6-O|T6Q|D6|Red|Red|5x8|2|10|5|800|Feet|5701", "T6B1|2|2|T6-O|T6Q|D6|Red|Red||3|7|5|21|Kg.|5701"},
                         Col("select gpno,cno,sno,osno,qulty,design,color,deldt,siz,pcs,rate,gst,issqnt,unit,hsn from finiss where gpno='T6B1' and id='T6P' order by sno"))
            b.txtchallan.Text = "T6B1"
            Fire(b.btnbil, "Click")
            ' Subitem 12 of each listed line holds the amount.
            Assert.Equal({"800", "21"}, b.listview1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(12).Text))
            Fire(b.btnentry, "Click")
            ' The entry view is expected to show all three lines saved for the party, across both
            ' bills.
            Assert.Equal(3, b.listview1.Items.Count)
        Finally
            b.Close()
        End Try
        Assert.Contains(Said, Function(s) s.Contains("Please Enter Inv.No and Name"))
    End Sub

    <Fact>
    Public Sub FinishingBillIsEditedByBillNoAndLine()
        Bills()
        Dim b = MakeBill()
        Try
            ' RadioButton6 switches the window to finishing bills, whose lines go to finiss2.
            b.RadioButton6.Checked = True
            Assert.Equal("Finishing Bill", b.Label1.Text)
            Line(b, "T6F1", "T6Q", "5x8", "1", "5", "Feet")
            Line(b, "T6F1", "T6Q", "4x6", "1", "5", "Feet")
            OnDialog(Sub() Fire(b.btnremove, "Click"),
                     Sub(e)
                         Dim ed = DirectCast(e, Edit_Map_Details)
                         ' The editor is expected to open already in finishing mode.
                         Assert.True(ed.RadioButton4.Checked)
                         ed.cmbchno.SelectedItem = "T6F1"
                         ' The second line (4x6) is deleted, then the remaining line gets design
                         ' D7, and with CheckBox1 set the bill is renamed to T6F2.
                         ed.listview1.Items(1).Selected = True
                         Fire(ed.btndelete, "Click")
                         ed.listview1.Items(0).Selected = True
                         ed.txtdesign.Text = "D7"
                         Fire(ed.btnupdate, "Click")
                         ed.cmbchno.SelectedItem = "T6F1"
                         ed.CheckBox1.Checked = True
                         ed.TextBox3.Text = "T6F2"
                         Fire(ed.btnupdate, "Click")
                     End Sub)
        Finally
            b.Close()
        End Try
        ' The remaining line's amount is 5 × 8 = 40 square feet × 1 piece × 5 = 200.
        Assert.Equal({"T6F2|5x8|D7|200|"}, Col("select gpno,siz,design,issqnt,remarks from finiss2 where id='T6P'"))
    End Sub

    <Fact>
    Public Sub DebitNoteSavesMaterialLinesThatItsEditorUpdates()
        Bills()
        Sql("delete from materials where material='T6YARN'")
        ' The material and its HSN 5106 are inserted so the debit note lists T6YARN as a quality
        ' and saves that HSN.
        Sql("insert into materials (material, hsn) values ('T6YARN','5106')")
        FromMain(Function(m) m.Button25,
                 Sub(d)
                     Dim b = DirectCast(d, Map_Details2)
                     Assert.Equal("Debit Note", b.Label1.Text)
                     Assert.Contains("T6YARN", b.cmbqlt2.Items.Cast(Of String))
                     Line(b, "T6D1", "T6YARN", "", "4", "50", "Kg.")
                     OnDialog(Sub() Fire(b.btnremove, "Click"),
                              Sub(e)
                                  Dim ed = DirectCast(e, Edit_Map_Details)
                                  ed.cmbchno.SelectedItem = "T6D1"
                                  ed.listview1.Items(0).Selected = True
                                  ed.txtrat.Text = "45"
                                  Fire(ed.btnupdate, "Click")
                              End Sub)
                 End Sub)
        ' The expected row has rate 45 from the editor, while the amount stays 200, which is 4 Kg.
        ' at the original rate of 50.
        Assert.Equal({"T6YARN|4|45|200|Kg.|5106"}, Col("select qulty,pcs,rate,issqnt,unit,hsn from wasrec where gpno='T6D1' and id='T6P'"))
    End Sub

    <Fact>
    Public Sub CreateIdAddsThePartyAndPaymentOpensThePaymentForm()
        ' Any T6NEW contractor left from an earlier run is removed, so saving it in the dialog
        ' adds it afresh.
        Sql("delete from contractor where cid='T6NEW'")
        Dim b = MakeBill()
        Try
            OnDialog(Sub() Fire(b.Button1, "Click"),
                     Sub(d)
                         Dim c = DirectCast(d, Contractor)
                         c.txtcid.Text = "T6NEW" : c.txtnam.Text = "New Party"
                         Fire(c.btnsave, "Click")
                     End Sub)
            ' After the contractor dialog closes, the bill's party list must already include the
            ' new id.
            Assert.Contains("T6NEW", b.txtid.Items.Cast(Of String))
            Dim opened As Form = Nothing
            OnDialog(Sub() Fire(b.Button2, "Click"), Sub(d) opened = d)
            Assert.IsType(Of Payment_summery)(opened)
        Finally
            b.Close()
        End Try
    End Sub
End Class
