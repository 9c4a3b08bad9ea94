' Event handlers for the form's controls. Button2 picks one of three report routines, either by
' the id and slip combo boxes when CheckBox7 is checked or by the slip taken from the list view.
' The checkbox handlers keep paired options consistent.
Imports MySql.Data.MySqlClient
Imports CIS757365722073657474696e67
Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' With CheckBox7 on, an id is required; an empty cmbslip shows the report for the whole
        ' id, otherwise for that slip.
        If CheckBox7.Checked = True Then
            If ComboBox1.Text = "" Then
                MsgBox("Please Select Id.")
            Else
                If cmbslip.Text = "" Then
                    ShowReport_byId()
                Else
                    ShowReport_byslp()

                End If
            End If
        Else
            ' The loop keeps the second column of the last selected row, so with several rows
            ' selected only the last counts. With no selection the loop does not run and slip
            ' keeps its earlier value.
            indexes = lv.SelectedIndices
            For Each index In indexes
                slip = lv.Items(index).SubItems(1).Text
            Next
            If slip = "" Then
                MsgBox("Please Select SlipNo")
                Exit Sub
            End If
            ShowReport()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Checked selects RadioButton2 and clears CheckBox3; unchecked selects RadioButton1 and
        ' sets CheckBox3.
        If CheckBox1.Checked = True Then
            RadioButton2.Checked = True
            CheckBox3.Checked = False

        Else
            RadioButton1.Checked = True
            CheckBox3.Checked = True

        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        ' Matches Button2, which reads ComboBox1 only when CheckBox7 is checked.
        If CheckBox7.Checked = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
    End Sub

    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LostFocus
        ' Slips reload each time the id box loses focus.
        load_slp()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub chkalYd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalYd.CheckedChanged
        ' Checking either yard or metre clears the other, but both may be left unchecked.
        If chkalYd.Checked = True Then
            ChkalMtr.Checked = False
        Else

        End If
    End Sub

    Private Sub ChkalMtr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkalMtr.CheckedChanged
        If ChkalMtr.Checked = True Then
            chkalYd.Checked = False
        Else

        End If
    End Sub
End Class
