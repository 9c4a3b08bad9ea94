''' <summary>Edits or deletes a saved invoice row, picked by invoice no.</summary>
Public Class editInvoice
    Inherits editPackingRow

    Public Sub New()
        MyBase.New("invoice", "invoiceno", "Edit Invoice")
    End Sub
End Class
