''' <summary>
''' Setup section (ordersheet's and Issueorder2's "Setup"): one button per master form.
''' </summary>
Public Class setupmode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ampersand in each caption makes the next letter an Alt access key: Alt+B, Alt+L and
    ''' Alt+C.
    ''' </summary>
    Friend WithEvents Button1 As New Button With {.Text = "Create &Buyer", .Location = New Point(20, 20), .Size = New Size(220, 32)}
    Friend WithEvents Button2 As New Button With {.Text = "Buyer &List", .Location = New Point(20, 60), .Size = New Size(220, 32)}
    Friend WithEvents Button3 As New Button With {.Text = "&Close", .Location = New Point(20, 110), .Size = New Size(220, 32)}

    Public Sub New()
        Me.Text = "Setup"
        Me.ClientSize = New Size(260, 160)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The buttons sit at fixed coordinates, stacked to fit the 260 by 160 client area.
        Me.Controls.AddRange(New Control() {Button1, Button2, Button3})
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click makes a new Buyer form and shows it modally, so this window waits until it
        ' closes.
        Dim f As New Buyer
        f.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Likewise, each click makes a new BuyerList, and ShowDialog returns only after that list
        ' is closed.
        Dim f As New BuyerList
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
