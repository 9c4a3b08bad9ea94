''' <summary>Material settings, material orders against requirements, material purchase and bills (issue 9).</summary>
Public Class MaterialPurchaseTests
    Public Sub New()
        Start()
    End Sub

    ' A material T9CAT / T9WOOL with stock 100, lot L1 with 100.
    Private Sub Material()
        Sql("delete from materials where material='T9CAT'")
        Sql("delete from materials2 where material='T9CAT'")
        Sql("insert into materials values ('T9CAT','T9WOOL',100,'Kg.','T9W','5','2','5101','5')")
        Sql("insert into materials2 (material,submaterial,lotno,quantity) values ('T9CAT','T9WOOL','L1',100)")
    End Sub

    Private Function Stock() As String
        Return Sql("select quantity from materials where material='T9CAT'").Rows(0)(0) & "|" &
               Sql("select quantity from materials2 where material='T9CAT' and lotno='L1'").Rows(0)(0)
    End Function

    <Fact>
    Public Sub EditPurchaseBillCorrectsLineAndStock()
        Material()
        Sql("delete from purchasematerial where chno='T9-901'")
        Sql("insert into purchasematerial (dat,name,material,submaterial,quantity,rate,chno,lotno,vat) values ('01/04/2026','T9SUP','T9CAT','T9WOOL',10,5,'T9-901','L1',0)")
        purchno = "T9-901"
        Dim f As New Editpurchasematerials
        f.Show()
        f.ListView1.Items(0).Selected = True
        f.txtqnty.Text = "12.5"
        f.txtgst.Text = "10"
        Run(Sub() Fire(f.btnupdate, "Click"))
        Dim row = Sql("select quantity, total from purchasematerial where chno='T9-901'").Rows(0)
        Assert.Equal("12.5|68.75", row(0) & "|" & row(1))
        Assert.Equal("102.5|102.5", Stock())
        f.ListView1.Items(0).Selected = True
        Run(Sub() Fire(f.btndelete, "Click"), DialogResult.Yes)
        Assert.Equal(0, Sql("select * from purchasematerial where chno='T9-901'").Rows.Count)
        Assert.Equal("90|90", Stock())
        f.Close()
        Assert.Equal("", purchno)
    End Sub
End Class
