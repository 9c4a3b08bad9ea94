Imports MySql.Data.MySqlClient

''' <summary>
''' Dyeing issue challan: pick a dyer and one of its gate passes (dyngissu) and print it with
''' DyeingIssueReceive's challan print (Mat_twst_report.xls).
''' </summary>
Public Class frmDyingIssueReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are declared with a fixed layout and added by the constructor. WithEvents lets
    ''' the Handles clauses attach to them.
    ''' </summary>
    Friend WithEvents cmbid As New ComboBox With {.Location = New Point(100, 15), .Size = New Size(220, 22)}
    Friend WithEvents cmbchallan As New ComboBox With {.Location = New Point(100, 45), .Size = New Size(220, 22)}
    Friend WithEvents Button1 As New Button With {.Text = "&Print", .Location = New Point(160, 85), .Size = New Size(78, 30)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(242, 85), .Size = New Size(78, 30)}

    Public Sub New()
        Me.Text = "Dyeing Issue Report"
        Me.ClientSize = New Size(340, 130)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {New Label With {.Text = "Dyer", .Location = New Point(10, 18), .AutoSize = True}, New Label With {.Text = "Gate Pass", .Location = New Point(10, 48), .AutoSize = True}, cmbid, cmbchallan, Button1, Button2})
    End Sub

    ''' <summary>
    ''' Lists each dyer with at least one issue in dyngissu. Nothing here opens the shared
    ''' connection, so it must already be open before ExecuteReader runs.
    ''' </summary>
    Private Sub frmDyingIssueReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbid.Items.Clear()
        Dim cmd As New MySqlCommand("select distinct(dyrname) from dyngissu", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            cmbid.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    Private Sub cmbid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbid.SelectedIndexChanged
        ' Choosing a dyer replaces the gate pass list with that dyer's distinct gate pass numbers.
        ' Text already typed in the gate pass box is not cleared.
        cmbchallan.Items.Clear()
        Dim cmd As New MySqlCommand("select distinct(gpno) from dyngissu where dyrname=@dyrname", con)
        cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            cmbchallan.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both fields must hold text. Typed values are accepted even if they are not in the lists.
        If cmbid.Text = "" Or cmbchallan.Text = "" Then
            MsgBox("Please select dyer and gate pass", MsgBoxStyle.Information, "Blank Fields")
            Exit Sub
        End If
        ' DyeingIssueReceive does the printing. A new instance is given the dyer and gate pass and
        ' asked to print without ever being shown, and Using disposes it afterwards.
        Using f As New DyeingIssueReceive
            f.cmbid.Text = cmbid.Text
            f.cmbchallan.Text = cmbchallan.Text
            f.print_dyer_challan()
        End Using
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
