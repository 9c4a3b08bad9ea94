''' <summary>Element type of pur_report.load_data_colr's unused Pbox1 list; it holds nothing.</summary>
Public Class classfinishinventory
End Class
