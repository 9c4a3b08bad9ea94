' Clicking Button35 runs one of three print routines, chosen by which radio button is checked.
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click

        If RadioButton19.Checked = True Then
            chartprntall()
        ElseIf RadioButton18.Checked = True Then
            print_qnty()
        Else
            ' Used only when neither RadioButton19 nor RadioButton18 is checked; the sort column
            ' is set before print runs.
            set_sortcolumn()
            print()
        End If


    End Sub


End Class
