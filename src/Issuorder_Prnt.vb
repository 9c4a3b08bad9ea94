''' <summary>
''' Issue order print (main window, prntt = 1): the issue form with its print panel open; pick the
''' contractor id and slip no, then Print shows the job slip.
''' </summary>
Public Class Issuorder_Prnt
    Inherits Issueorder2

    Private Sub Issuorder_Prnt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If prntt = 1 Then
            Me.Text = "Issue Order Print"
            panelprint.Visible = True
        End If
    End Sub
End Class
