''' <summary>Masters: buyers, contractors, finishers, materials, sizes, finishing types and rates, colours, collections.</summary>
Public Class MastersTests
    Public Sub New()
        Start()
    End Sub

    Private Shared Function Cells(lv As ListView) As List(Of String)
        Return lv.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    ''' <summary>Clicks the button once the dialog handler has returned, so that the boxes it raises are closed too.</summary>
    Private Shared Sub Later(b As Button)
        b.BeginInvoke(New Action(Sub() Fire(b, "Click")))
    End Sub

    <Fact>
    Public Sub ContractorCreatesAPartyThatItsTypeListsShowAndEditsIt()
        Sql("delete from contractor where cid like 'TM-%'")
        Dim f As New Contractor
        f.Show()
        f.txtcid.Text = "TM-DYER" : f.txtnam.Text = "Test Dyer" : f.cmbtype.Text = "Dyer" : f.txtstreet.Text = "Mill Road" : f.txtaliasname.Text = "GST1"
        Run(Sub() Fire(f.btnsave, "Click"))
        Assert.Equal(1, Sql("select * from contractor where cid='TM-DYER' and nam='Test Dyer' and type='Dyer' and street='Mill Road' and aliasname='GST1'").Rows.Count)
        Assert.Contains("TM-DYER", f.txtcid.Items.Cast(Of String))
        f.txtcid.SelectedItem = "TM-DYER"
        Assert.Equal("Mill Road", f.txtstreet.Text)
        f.txtcity.Text = "Bhadohi"
        Run(Sub() Fire(f.btnsave, "Click"), DialogResult.Yes)
        Assert.Equal("Bhadohi", Sql("select city from contractor where cid='TM-DYER'").Rows(0)(0))
        Assert.Equal(1, Sql("select * from contractor where cid='TM-DYER'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub FinisherListCreatesAndEditsFinishers()
        Sql("delete from finisher where fid like 'TM-%'")
        Dim l As New FinisherList
        l.Show()
        Run(Sub() Fire(l.btnnew, "Click"), onDialog:=Sub(d)
                                                        Dim f = TryCast(d, Finisher)
                                                        If f Is Nothing Then d.DialogResult = DialogResult.OK : Return
                                                        f.txtfid.Text = "TM-F1" : f.txtnam.Text = "Test Finisher" : f.txtcity.Text = "Agra" : f.txtmobile.Text = "999"
                                                        Later(f.btnsave)
                                                    End Sub)
        Assert.Equal(1, Sql("select * from finisher where fid='TM-F1' and nam='Test Finisher' and city='Agra' and mobile='999'").Rows.Count)
        Dim it = l.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "TM-F1")
        it.Selected = True
        Dim loaded As String = Nothing
        Run(Sub() Fire(l.btnedit, "Click"), DialogResult.Yes, Sub(d)
                                                                  Dim f = TryCast(d, Finisher)
                                                                  If f Is Nothing Then d.DialogResult = DialogResult.Yes : Return
                                                                  loaded = f.txtnam.Text
                                                                  f.txtcity.Text = "Jaipur"
                                                                  Later(f.btnsave)
                                                              End Sub)
        Assert.Equal("Test Finisher", loaded)
        Assert.Equal("Jaipur", Sql("select city from finisher where fid='TM-F1'").Rows(0)(0))
        Assert.False(Finisher_update)
        l.Close()
    End Sub
End Class
