''' <summary>
''' Data entry section (ordersheet's "&amp;Data Entry"): one button per data entry form.
''' </summary>
Public Class dataentry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The buttons sit 40 pixels apart in one column, and Close is placed 50 below Issue Order,
    ''' away from the three entry buttons. The &amp; in each caption marks its Alt access-key
    ''' letter.
    ''' </summary>
    Friend WithEvents Button1 As New Button With {.Text = "Buyer &Order Sheet", .Location = New Point(20, 20), .Size = New Size(220, 32)}
    Friend WithEvents Button2 As New Button With {.Text = "&Costing Sheet", .Location = New Point(20, 60), .Size = New Size(220, 32)}
    Friend WithEvents Button3 As New Button With {.Text = "&Issue Order", .Location = New Point(20, 100), .Size = New Size(220, 32)}
    Friend WithEvents Button4 As New Button With {.Text = "&Close", .Location = New Point(20, 150), .Size = New Size(220, 32)}

    Public Sub New()
        Me.Text = "Data Entry"
        Me.ClientSize = New Size(260, 200)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {Button1, Button2, Button3, Button4})
    End Sub

    ''' <summary>
    ''' Each click builds a new form and shows it modally, so this section waits until that form
    ''' closes. Nothing carries over from one visit to the next, because the instance is never
    ''' reused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New ordersheet
        f.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The Costing Sheet button opens Ind_Orderdetail.
        Dim f As New Ind_Orderdetail
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New Issueorder2
        f.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
