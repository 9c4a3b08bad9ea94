''' <summary>Edits or deletes a saved packinginfo row (buyer and shipping details), picked by packing list no.</summary>
Public Class editPackingInfo
    Inherits editPackingRow

    Public Sub New()
        MyBase.New("packinginfo", "packinglistno", "Edit Packing Info")
    End Sub
End Class
