''' <summary>
''' Reports section (ordersheet's and Issueorder2's "Report"): one button per report form.
''' </summary>
Public Class ReportMode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The buttons sit 40 pixels apart at x=20, and Close is set 50 below the last report button.
    ''' The ampersand in each Text makes the next letter an Alt access key, so Alt+A opens All
    ''' Orders and Alt+C closes.
    ''' </summary>
    Friend WithEvents Button1 As New Button With {.Text = "&All Orders", .Location = New Point(20, 20), .Size = New Size(220, 32)}
    Friend WithEvents Button2 As New Button With {.Text = "Buyer Order &Print", .Location = New Point(20, 60), .Size = New Size(220, 32)}
    Friend WithEvents Button3 As New Button With {.Text = "&Material Requirement", .Location = New Point(20, 100), .Size = New Size(220, 32)}
    Friend WithEvents Button4 As New Button With {.Text = "Map &Issue Report", .Location = New Point(20, 140), .Size = New Size(220, 32)}
    Friend WithEvents Button5 As New Button With {.Text = "&Find Carpet", .Location = New Point(20, 180), .Size = New Size(220, 32)}
    Friend WithEvents Button6 As New Button With {.Text = "&Close", .Location = New Point(20, 230), .Size = New Size(220, 32)}

    ''' <summary>
    ''' There is no designer setup: each button is placed by its field initializer and shown only
    ''' through the AddRange below. A new button needs a field, an entry in that array and a larger
    ''' ClientSize, which is now 260 by 280.
    ''' </summary>
    Public Sub New()
        Me.Text = "Reports"
        Me.ClientSize = New Size(260, 280)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {Button1, Button2, Button3, Button4, Button5, Button6})
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New Allorder
        ' ShowDialog is modal, so this menu is blocked until the report form closes. Each click
        ' creates a new instance, so nothing entered in one opening carries over to the next.
        f.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New printOrderSheet
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New Mat_req_forPO
        f.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New Order_and_Material_Report
        f.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim f As New Find_Carpet_Info
        f.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Only this menu closes here. Any report form opened from it has already closed, because
        ' each one was shown modally.
        Me.Close()
    End Sub
End Class
