''' <summary>
''' Which challan of a finishing process frmFinishingOrder works on: the issue challan (Finishi
''' tables) or the receive slip (fRecieve tables).
''' </summary>
Public Enum ChallanOf
    Issue
    Recieve
End Enum
