Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the challan print panel's type list with the finishing type names.
    ''' </summary>
    Public Function loadFinishingType() As Boolean
        Dim cmd As New MySqlCommand("select finishingname from finishingtype", con)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            cbFinishgType.Items.Add(rd.GetString(0))
            cbFinishgType.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()
    End Function

    ''' <summary>
    ''' Picking a finishing type on the Issue tab sets fi_type and the next challan number of the
    ''' type's table, and shows the length option for the running-length types.
    ''' </summary>
    Private Sub listIssue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listIssue.SelectedIndexChanged, listIssue.MouseClick
        For i = 0 To listIssue.Items.Count - 1
            If listIssue.Items(i).Selected = True Then
                listIssue.Items(i).BackColor = Color.Pink
                fi_type = listIssue.Items(i).Text
            Else
                listIssue.Items(i).BackColor = Color.White
            End If
        Next
        cmblenopt.Visible = (fi_type = "BINDING" Or fi_type = "KHATTI" Or fi_type = "CHARA" Or fi_type = "CHUNAN")
        Try
            Dim cmd As New MySqlCommand("select max(challan) from " & finishingTable(fi_type), con)
            txtChallanNo.Text = Val(cmd.ExecuteScalar().ToString()) + 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "finishing" followed by the tablename that finishingtype gives the type, or "" if none.
    ''' </summary>
    Function finishingTable(ByVal typ As String) As String
        Dim cmd As New MySqlCommand("select tablename from finishingtype where finishingname=@name", con)
        cmd.Parameters.AddWithValue("@name", If(typ, ""))
        Dim tn As Object = cmd.ExecuteScalar()
        Return If(tn Is Nothing, "", "finishing" & tn.ToString())
    End Function

    ''' <summary>
    ''' Writes one row per ListView1 carpet into the type's finishing table (instock 1, receive
    ''' date '---') under the challan, and takes the carpet out of the stock table it came from.
    ''' </summary>
    Public Function issueto() As Boolean
        Try
            Dim tn As String = finishingTable(fi_type)
            For it = 0 To ListView1.Items.Count - 1
                Dim str As String = "insert into " & tn & " values(@osno, @finisher, @baleno, 1, @unit, @remarks, @issuedate, @challan, @lenoption, @suboption, @len1, @len2, @rate1, @rate2, '---', 0.0, @duedate)"
                Dim cmd As New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@osno", ListView1.Items(it).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@finisher", cmbFinId.Text)
                cmd.Parameters.AddWithValue("@baleno", ListView1.Items(it).Text)
                cmd.Parameters.AddWithValue("@unit", ListView1.Items(it).SubItems(10).Text)
                cmd.Parameters.AddWithValue("@remarks", ListView1.Items(it).SubItems(9).Text)
                cmd.Parameters.AddWithValue("@issuedate", dtp.Text)
                cmd.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                cmd.Parameters.AddWithValue("@lenoption", ListView1.Items(it).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@suboption", suboption)
                cmd.Parameters.AddWithValue("@len1", ListView1.Items(it).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@len2", ListView1.Items(it).SubItems(7).Text)
                cmd.Parameters.AddWithValue("@rate1", ListView1.Items(it).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@rate2", rate2)
                cmd.Parameters.AddWithValue("@duedate", datDue.Text)
                cmd.ExecuteNonQuery()
                If ListView1.Items(it).SubItems(11).Text <> "" Then
                    cmd = New MySqlCommand("update " & ListView1.Items(it).SubItems(11).Text & " set instock=0 where baleno=@baleno", con)
                    cmd.Parameters.AddWithValue("@baleno", ListView1.Items(it).Text)
                    cmd.ExecuteNonQuery()
                End If
            Next
            MsgBox("Data Save SuccessFully", MsgBoxStyle.Information, "Data Saved")
            Return True
        Catch ex As Exception
            MsgBox("Error While Saving Data", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Lists the carpets still with finishers in tableRec, as sortshowrec does (by bale number until
    ''' an order is chosen in cmbSortRec).
    ''' </summary>
    Function showrec() As Boolean
        If sortrec = "" Then sortrec = "baleno"
        sortshowrec()
    End Function

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        btnSendToStock.Visible = CheckBox2.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            Button17.Text = " Return "
            CheckBox3.Checked = False
            CheckBox5.Checked = False
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Button17.Text = " Delete "
            CheckBox3.Checked = False
            CheckBox4.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Quantity-wise issue takes the number of carpets from TextBox7.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        TextBox7.Enabled = RadioButton7.Checked
        Label62.Enabled = RadioButton7.Checked
    End Sub

    Private Sub Button47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button47.Click
        stockTables()
        show_carpetno()
    End Sub

    Private Sub cbFinishgType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFinishgType.SelectedIndexChanged, cbFinisherId.SelectedIndexChanged
        finishing_print.loadChallan(cbFinishgType.Text, cbFinisherId.Text, cbChallanNo)
    End Sub

    Private Sub Button40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button40.Click
        finishing_print.printChallan(cbFinishgType.Text, cbFinisherId.Text, cbChallanNo.Text)
    End Sub
End Class
