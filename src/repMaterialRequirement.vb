''' <summary>
''' One material line of a job slip's material requirement, bound by the report viewer through its
''' public property names (see Issueorder2.printIssueOrderRDLC).
''' </summary>
Public Class repMaterialRequirement
    Public Property Material As String
    Public Property SubMaterial As String
    ''' <summary>
    ''' Either "quantity + wastage" per unit as text, or a purchase rate.
    ''' </summary>
    Public Property MaterialRate As String
    Public Property RequirementQuantity As Decimal
    Public Property Wastage As Decimal
    Public Property BalanceQuantity As Decimal
    Public Property ItemColor As String
    Public Property Ply As Integer
End Class
