' Lists the dye issues recorded for one program number in ListView2 and adds to each row a
' received weight summed from matching receive records. It also wires a few buttons, checkboxes
' and keys on the form. Button22 runs show_prog_issue, which does nothing beyond the focus and
' reconnect unless RadioButton2 is checked and cmbprogm is not blank. It reads issue rows on con
' and, for each row, opens con2 for a nested receive query and closes it again before the next
' row. The two unit checkboxes untick each other.
Partial Public Class DyeingIssueReceive
    Inherits System.Windows.Forms.Form

    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Rows are filled by index i, which always points at the item just added because ListView2 is
    ''' cleared before the first row.
    ''' </summary>
    Public Function show_prog_issue()
        DateTimePicker1.Focus()
        Try
            ' Closing and then reopening leaves con open whatever state it was in. A failure here
            ' is reported and nothing is listed.
            Global.TORVAVIK.components.con.Close()
            Global.TORVAVIK.components.con.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Connection error")
            Exit Function
        End Try
        If RadioButton2.Checked = True Then
            If cmbprogm.Text = vbNullString Then
                MsgBox("Please enter program No", MsgBoxStyle.Information, "Blank program No")
            Else
                ListView2.Items.Clear()
                Dim str1 As String = "select * from dyngissu where gpno=@gpno"
                Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str1, Global.TORVAVIK.components.con)
                cmd1.Parameters.AddWithValue("@gpno", cmbprogm.Text)
                ' rd1 holds con for the whole loop, so the per-row receive lookup has to use the
                ' separate connection con2.
                Dim rd1 As MySql.Data.MySqlClient.MySqlDataReader = cmd1.ExecuteReader

                Dim i As Integer = 0
                Try
                    Do While rd1.Read
                        ListView2.Items.Add(rd1.GetString(3))
                        ListView2.Items(i).SubItems.Add(rd1.GetString(4))
                        Dim WT As Decimal
                        Dim cmd0 As MySql.Data.MySqlClient.MySqlCommand
                        Dim rd0 As MySql.Data.MySqlClient.MySqlDataReader
                        Dim str0 As String
                        ' WT sums recweight over every receive row matching this issue's program
                        ' number, item (column 3), colour (column 4) and loss (column 6). For
                        ' example, receipts of 12.5 and 7.5 give 20, and no match leaves 0.
                        WT = Nothing
                        Global.TORVAVIK.components.con2.Open()
                        str0 = "select recweight from dyngrec where chno=@chno and item =@item and color =@color and loss =@loss"
                        cmd0 = New MySql.Data.MySqlClient.MySqlCommand(str0, Global.TORVAVIK.components.con2)
                        cmd0.Parameters.AddWithValue("@chno", cmbprogm.Text)
                        cmd0.Parameters.AddWithValue("@item", rd1.GetString(3))
                        cmd0.Parameters.AddWithValue("@color", rd1.GetString(4))
                        cmd0.Parameters.AddWithValue("@loss", rd1.GetString(6))
                        rd0 = cmd0.ExecuteReader
                        Try

                            Do While rd0.Read
                                WT = WT + rd0.GetValue(0)
                            Loop
                            Global.TORVAVIK.components.con2.Close()
                            rd0.Close()

                        Catch ex As Exception
                            ' A failure while reading receipts shows 0 for this row rather than a
                            ' partial sum, and the listing goes on.
                            WT = Nothing
                            Global.TORVAVIK.components.con2.Close()
                            rd0.Close()
                        End Try

                        ' Row columns are item, colour, received weight, issue columns 5 and 6,
                        ' and then column 8 when it can be read.
                        ListView2.Items(i).SubItems.Add(WT)
                        ListView2.Items(i).SubItems.Add(rd1.GetString(5))
                        ListView2.Items(i).SubItems.Add(rd1.GetString(6))
                        ' If column 8 cannot be read as a string, for example when it is null,
                        ' only that column is skipped and the row stays listed.
                        Try

                            ListView2.Items(i).SubItems.Add(rd1.GetString(8))
                        Catch ex As Exception

                        End Try
                        Try
                            ' TextBox2 and cmbordno are overwritten on each row, so they end up
                            ' holding the last row's values.
                            TextBox2.Text = rd1.GetString(0)
                        Catch ex As Exception

                        End Try

                        Try
                            cmbordno.Text = rd1.GetString(8)
                        Catch ex As Exception

                        End Try
                        i = i + 1
                    Loop
                    rd1.Close()

                Catch ex As Exception
                    ' Any other failure stops the listing but keeps the rows already added. con2
                    ' is closed here because the failure may have come while the nested query had
                    ' it open.
                    rd1.Close()
                    Global.TORVAVIK.components.con2.Close()
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Issue list incomplete")
                End Try

            End If
        End If


    End Function

    Private Sub cmbprogm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbprogm.SelectedIndexChanged

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Requirements load when either RadioButton1 or RadioButton5 is checked.
        If RadioButton1.Checked = True Or RadioButton5.Checked = True Then
            load_req()
        End If
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        show_prog_issue()
    End Sub

    Private Sub chkalYd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkalYd.CheckedChanged
        ' Ticking one unit box clears the other, and unticking leaves the other as it is, so at
        ' most one stays ticked.
        If chkalYd.Checked = True Then ChkalMtr.Checked = False Else
    End Sub

    Private Sub ChkalMtr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkalMtr.CheckedChanged
        If ChkalMtr.Checked = True Then chkalYd.Checked = False Else
    End Sub

    Private Sub cmbcolr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcolr.KeyDown
        ' Pressing Enter in the colour box moves focus to txtrecqnt.
        If e.KeyCode = Keys.Enter Then
            txtrecqnt.Focus()
        End If
    End Sub

    Private Sub cmbcolr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcolr.SelectedIndexChanged

    End Sub

End Class
