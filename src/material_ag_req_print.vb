''' <summary>
''' Prints a material purchase order (placematorder slip) as a challan, for material_ordr_agnst_req's
''' Print: the same order print as Gatepass.
''' </summary>
Public Class material_ag_req_print
    Inherits Gatepass
End Class
