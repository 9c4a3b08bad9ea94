' Ticking the opening-stock box fills the challan, order, date and name fields with fixed values
' and locks them; unticking clears them and unlocks them.
Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    Private Sub Chkopnstk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkopnstk.CheckedChanged
        If Chkopnstk.Checked = True Then
            txtchallan.Text = "0"
            txtorderno.Text = "OPN STK"
            cmbdat.Text = "01/04/2023"
            txtnameid.Text = "OPENING STOCK"
            ' Disabling keeps the preset values from being edited while the box stays ticked.
            txtchallan.Enabled = False
            txtorderno.Enabled = False
            cmbdat.Enabled = False
            txtnameid.Enabled = False

        Else
            ' Earlier typed entries are not restored; fields come back empty.
            txtchallan.Text = ""
            txtorderno.Text = ""
            ' CStr of a midnight Date gives just the date in the current culture's short format.
            cmbdat.Text = CStr(System.DateTime.Today)
            txtnameid.Text = ""
            txtchallan.Enabled = True
            txtorderno.Enabled = True
            cmbdat.Enabled = True
            txtnameid.Enabled = True
        End If
    End Sub

End Class
