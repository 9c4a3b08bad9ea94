''' <summary>Carpet purchase, its bill and edit, bazar register and production status (issue 16).</summary>
Public Class CarpetPurchaseTests
    Public Sub New()
        Start()
    End Sub

    ' A purchase bill T16-1 of carpet T16A (finished stock).
    Private Sub Bill()
        For Each t In {"purchase", "finishedstock", "rawstock", "tempstock", "purchase_ret"}
            Sql("delete from " & t & " where baleno like 'T16%'")
        Next
        Sql("insert into purchase values ('OS16','02/04/2026','T16-1','T16A','T16SUP','Q16','D16','5x8','RED',100,'F',50,'RECT','T16 ROAD','3','26','1')")
        Sql("insert into finishedstock values ('OS16','T16A','Q16','D16','5x8','RED','RECT',1,'F','','','02/04/2026','1')")
    End Sub

    <Fact>
    Public Sub EditPurchaseBillCorrectsPurchaseAndStock()
        Bill()
        purchno = "T16-1"
        Dim f As New Editpurchasecarpet
        f.Show()
        f.ListView1.Items(0).Selected = True
        f.txtsiz.Text = "6x9"
        f.txtrate.Text = "120"
        Run(Sub() Fire(f.btnupdate, "Click"))
        Dim row = Sql("select siz, rate from purchase where baleno='T16A'").Rows(0)
        Assert.Equal("6x9|120", row(0) & "|" & row(1))
        Assert.Equal("6x9", Sql("select siz from finishedstock where baleno='T16A'").Rows(0)(0))
        f.ListView1.Items(0).Selected = True
        Run(Sub() Fire(f.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal(0, Sql("select * from purchase where baleno='T16A'").Rows.Count + Sql("select * from finishedstock where baleno='T16A'").Rows.Count)
        f.Close()
        Assert.Equal("", purchno)
    End Sub
End Class
