Partial Class Ind_Orderdetail
    Inherits System.Windows.Forms.Form

End Class
