''' <summary>Edits or deletes a saved packinggeneral row, picked by packing list no.</summary>
Public Class editPackingGeneral
    Inherits editPackingRow

    Public Sub New()
        MyBase.New("packinggeneral", "packinglistno", "Edit Packing General")
    End Sub
End Class
