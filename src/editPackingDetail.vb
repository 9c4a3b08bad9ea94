Imports MySql.Data.MySqlClient

''' <summary>Edits or deletes a packed carpet (a packingdetail row), picked by carpet no.</summary>
Public Class editPackingDetail
    Inherits editPackingRow

    Public Sub New()
        MyBase.New("packingdetail", "carpetno", "Edit Packing Detail")
    End Sub

    ''' <summary>A carpet taken off its packing list goes back into stock, as PakingList.pac_return does.</summary>
    Protected Overrides Sub Deleting(ByVal keyValue As String)
        Dim cmd As New MySqlCommand("update finishedstock set instock=1 where baleno=@baleno", con)
        cmd.Parameters.AddWithValue("@baleno", keyValue)
        cmd.ExecuteNonQuery()
    End Sub
End Class
