''' <summary>
''' One row of purchase_mat_bill's printed bills (data source "purchaseBill_class"): line, heading
''' and total rows all use the same text fields.
''' </summary>
Public Class purchaseBill_class
	Public Property id As String
	Public Property amount As String
	Public Property Cno As String
	Public Property Qlty As String
	Public Property Design As String
	Public Property Siz As String
	Public Property Companynm As String
	Public Property Companyad As String
	Public Property chno As String
	Public Property BillNo As String
	Public Property dat As String
	Public Property rate As String
	Public Property area As String
	Public Property ad As String
	Public Property Weight As String
	Public Property Pcs As String
	Public Property penalty As String
End Class
