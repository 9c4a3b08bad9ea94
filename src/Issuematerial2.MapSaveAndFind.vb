' Handles map-number saving and party/slip lookups on the Issuematerial2 form, running
' parameterised queries on the shared MySQL connection con. Pressing Enter in the issue-to box, or
' clicking Button9, fills the slip-number and order-number lists and the balance label from the
' issueorder table, then calls LoadSlipData and enables CheckBox1. butmap_Click runs three checks,
' including chk_mapno's lookup in the map table, and writes a row into mapno only when all three
' pass and CheckBox1 is ticked. The other handlers move focus along the entry fields, open other
' forms as modal dialogs, or keep the metre and yard checkboxes from both being ticked.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True, after telling the user, when no row in map has the entered map number, which
    ''' blocks the save in butmap_Click. When a row is found, or an exception is caught, the
    ''' function ends without a Return and yields the Boolean default False.
    ''' </summary>
    Public Function chk_mapno() As Boolean
        Dim dr As MySqlDataReader
        Dim cmd As New MySqlCommand
        Dim exists As String = False
        Dim str As String
        Try
            str = "select mapno from map where mapno = @mapno"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@mapno", TextBox1.Text)
            dr = cmd.ExecuteReader
            ' Any returned row marks the number as existing; the loop only drains the reader.
            Do While dr.Read
                exists = True
            Loop
            ' The reader is closed before any other command runs on con, because a MySQL
            ' connection allows only one open reader at a time.
            dr.Close()
            If Not exists = True Then
                MsgBox("This Map No is not Exist", MsgBoxStyle.Information, " No Found Map No ")
                Return True

            End If
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    Private Sub butmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butmap.Click
        ' ElseIf stops at the first check that returns True, so later checks are skipped and
        ' nothing is saved. The form goes on only when check, chkmapno and chk_mapno all return
        ' False.
        If check() = True Then

        ElseIf chkmapno() = True Then

        ElseIf chk_mapno() = True Then

        Else
            If CheckBox1.Checked = True Then
                Dim str As String
                Dim cmd As MySqlCommand
                Try
                    ' The insert names no columns, so the nine values must follow the column order
                    ' of the mapno table.
                    str = "insert into mapno values(@date,@slipno,@issueto,@mapno" & _
                    ",@qlty,@desgn,@color,@siz,@sno)"
                    cmd = New MySqlCommand(str, con)
                    cmd.Parameters.AddWithValue("@date", cmbdate.Text)
                    cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                    cmd.Parameters.AddWithValue("@issueto", txtissueto.Text)
                    cmd.Parameters.AddWithValue("@mapno", TextBox1.Text)
                    cmd.Parameters.AddWithValue("@qlty", txtqlty.Text)
                    cmd.Parameters.AddWithValue("@desgn", txtdesgn.Text)
                    cmd.Parameters.AddWithValue("@color", txtcolor.Text)
                    cmd.Parameters.AddWithValue("@siz", txtsiz.Text)
                    cmd.Parameters.AddWithValue("@sno", txtsno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' A duplicate-key error is shown as an existing map number, and any other
                    ' error shows its own message. Exit Sub keeps the entered fields so they can
                    ' be corrected.
                    MsgBox(If(TypeOf ex Is MySqlException AndAlso CType(ex, MySqlException).Number = MySqlErrorCode.DuplicateKeyEntry, "This Map No allready Exist", ex.Message), MsgBoxStyle.Information, ("errer"))
                    TextBox1.Focus()
                    Exit Sub
                End Try
                ' Runs only after a successful insert. It reloads the slip data and clears txtsno
                ' for the next entry.
                LoadSlipData()
                txtsno.Text = ""
                MsgBox(("Map Record saved"), MsgBoxStyle.Information, ("Saved"))
            End If
            ' These four fields are cleared whenever the checks pass, whether or not CheckBox1
            ' allowed the insert.
            txtqlty.Text = ""
            txtdesgn.Text = ""
            txtcolor.Text = ""
            txtsiz.Text = ""
            ListView1.Focus()
        End If

    End Sub
    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' ShowDialog blocks until Gatepass2 closes, so Focus runs only after that.
        Dim f2 As New Gatepass2
        f2.ShowDialog()
        f2.Focus()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            butmap.Focus()
            ' Focus moves to butmap first. lodmapno runs only when CheckBox4 is ticked.
            If CheckBox4.Checked = True Then lodmapno()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim f7 As New OrderStatus
        f7.ShowDialog()
        f7.Focus()
    End Sub

    Private Sub txtissueto_KeyDown_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtissueto.KeyDown
        If e.KeyCode = Keys.Enter Then

            Dim dr As MySqlDataReader
            Dim cmd As MySqlCommand
            Try
                ' The lists are cleared before reading, so repeated Enter presses do not add
                ' duplicate entries.
                txtslipno.Items.Clear()
                txtslipno.AutoCompleteCustomSource.Clear()
                Dim str As String
                str = "select distinct(slipno) from issueorder where id=@id order by slipno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                dr = cmd.ExecuteReader
                Do While dr.Read
                    txtslipno.Items.Add(dr.GetString(0))
                    txtslipno.AutoCompleteCustomSource.Add(dr.GetString(0))
                Loop
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try
            Try
                Dim str As String
                str = "select distinct(osno),endbale from issueorder where id=@id"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                dr = cmd.ExecuteReader
                txtordno.Items.Clear()
                txtordno.AutoCompleteCustomSource.Clear()
                ' Rows only fill the list, so txtordno keeps "-" as its text until the user picks
                ' an order.
                txtordno.Text = "-"
                Do While dr.Read
                    txtordno.Items.Add(dr.GetString(0))
                    txtordno.AutoCompleteCustomSource.Add(dr.GetString(0))
                    ' The label is overwritten for each row, so it ends with the endbale of the
                    ' last row read.
                    Lablbalno.Text = dr.GetString(1)
                Loop
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try
            LoadSlipData()
            txtslipno.Focus()
            ' Enabling CheckBox1 lets butmap_Click reach the insert once the box is ticked.
            CheckBox1.Enabled = True

        End If
    End Sub


    Private Sub txtissueto_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtissueto.SelectedIndexChanged

    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub txtrate_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        ' Enter moves focus to btnAdd.
        If e.KeyCode = Keys.Enter Then
            btnAdd.Focus()
        End If
    End Sub

    Private Sub txtrate_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' With no slip number both lookups would be pointless, so the handler stops early.
        If txtslipno.Text = "" Then
            MsgBox("Slip No are Empty")
            Exit Sub
        End If
        btnAdd.Text = "&Add"
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Try
            Dim str As String
            ' Works in the reverse direction from txtissueto_KeyDown_1, finding the parties that
            ' hold the entered slip.
            str = "select distinct(id) from issueorder where slipno=@slipno"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
            dr = cmd.ExecuteReader
            txtissueto.Items.Clear()
            txtissueto.AutoCompleteCustomSource.Clear()
            Do While dr.Read
                txtissueto.Items.Add(dr.GetString(0))
                txtissueto.AutoCompleteCustomSource.Add(dr.GetString(0))
                ' When one slip has several ids, the box ends on the last one read. For example,
                ' ids A then B leave B, and the next query filters on B.
                txtissueto.Text = dr.GetString(0)
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try

        Try
            Dim str As String
            str = "select distinct(osno),endbale from issueorder where slipno=@slipno and id = @id"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            dr = cmd.ExecuteReader
            txtordno.Text = ""
            txtordno.Items.Clear()
            txtordno.AutoCompleteCustomSource.Clear()
            Do While dr.Read
                txtordno.Items.Add(dr.GetString(0))
                txtordno.AutoCompleteCustomSource.Add(dr.GetString(0))
                Lablbalno.Text = dr.GetString(1)
                ' txtordno and Lablbalno likewise end on the values of the last row read.
                txtordno.Text = dr.GetString(0)
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try
        LoadSlipData()
        CheckBox1.Enabled = True
        txtinvoice.Focus()
    End Sub

    Private Sub CheckBox6_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged


    End Sub

    Private Sub ChkalMtr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkalMtr.CheckedChanged
        ' Ticking either unit box clears the other. Clearing it raises the other handler, but that
        ' handler does nothing when its box is unchecked, so the two do not loop.
        If ChkalMtr.Checked = True Then
            chkalYd.Checked = False
        Else
        End If
    End Sub

    Private Sub chkalYd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalYd.CheckedChanged
        If chkalYd.Checked = True Then
            ChkalMtr.Checked = False
        Else
        End If
    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        ' Enter moves focus to txtqnty.
        If e.KeyCode = Keys.Enter Then
            txtqnty.Focus()
        End If

    End Sub

    Private Sub txtcolor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.TextChanged

    End Sub

End Class
