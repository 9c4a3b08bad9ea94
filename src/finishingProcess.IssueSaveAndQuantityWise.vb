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
    ''' Quantity-wise issue takes the number of carpets from TextBox7, out of the stock its quality,
    ''' design, color, size and order boxes select.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        TextBox7.Enabled = RadioButton7.Checked
        Label62.Enabled = RadioButton7.Checked
        For Each c As Control In New Control() {ComboBox9, ComboBox10, ComboBox11, ComboBox12, cmbOrderSheetNo, Label57, Label58, Label59, Label60, Label61}
            c.Enabled = RadioButton7.Checked
        Next
    End Sub

    Private Sub Button47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button47.Click, ComboBox9.SelectedIndexChanged, ComboBox12.SelectedIndexChanged, ComboBox11.SelectedIndexChanged, ComboBox10.SelectedIndexChanged, cmbOrderSheetNo.SelectedIndexChanged
        stockTables()
        show_carpetno()
    End Sub

    Private Sub cbFinishgType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFinishgType.SelectedIndexChanged, cbFinisherId.SelectedIndexChanged
        finishing_print.loadChallan(cbFinishgType.Text, cbFinisherId.Text, cbChallanNo)
    End Sub

    Private Sub Button40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button40.Click
        finishing_print.printChallan(cbFinishgType.Text, cbFinisherId.Text, cbChallanNo.Text)
    End Sub

    ''' <summary>
    ''' Enter in a Qnty Wise box of the Issue tab lists the stock it selects, as Show does, and moves
    ''' on to the next box.
    ''' </summary>
    Private Sub ComboBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox9.KeyDown, ComboBox12.KeyDown, ComboBox11.KeyDown, ComboBox10.KeyDown, cmbOrderSheetNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button47_Click(sender, e)
            Dim order() As Control = {ComboBox9, ComboBox12, ComboBox11, ComboBox10, cmbOrderSheetNo, TextBox7}
            order(Array.IndexOf(order, sender) + 1).Focus()
        End If
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button42.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The quantities are read when Add is pressed; nothing is worked out from them before.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged, TextBox8.TextChanged

    End Sub

    ''' <summary>
    ''' Adds the carpets from ComboBox1 to ComboBox18 ("To") of finishing stock to the issue list;
    ''' fin_issue2 writes its rows from index iissue on.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button45.Click
        iissue = ListView1.Items.Count
        fin_issue2()
    End Sub

    Private Sub listIssue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listIssue.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtChallanNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sorts the stock list by the column sb names; "Date" sorts by the stock dates stockTables
    ''' keeps in dat (dd/MM/yyyy, compared as year, month, day).
    ''' </summary>
    Private Sub btnSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSort.Click
        Dim col As Integer = Array.IndexOf(New String() {"C.No", "OS No", "Quality", "Design", "Colour", "Size"}, sb.Text)
        Dim rows As New List(Of ListViewItem)
        Dim dats As New List(Of String)
        Dim keys As New List(Of String)
        For i As Integer = 0 To lishMain.Items.Count - 1
            Dim key As String
            If col < 0 Then
                Dim parts() As String = dat(i).Split("/")
                Array.Reverse(parts)
                key = String.Join("", parts)
            Else
                key = lishMain.Items(i).SubItems(col).Text
            End If
            ' The row goes after every row whose key is not greater, so equal keys keep their order.
            Dim j As Integer = keys.Count
            While j > 0 AndAlso String.Compare(keys(j - 1), key) > 0
                j = j - 1
            End While
            keys.Insert(j, key)
            rows.Insert(j, lishMain.Items(i))
            dats.Insert(j, dat(i))
        Next
        lishMain.Items.Clear()
        dat.Clear()
        For i As Integer = 0 To rows.Count - 1
            lishMain.Items.Add(rows(i))
            dat.Add(dats(i))
        Next
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click, Label62.Click

    End Sub

    ''' <summary>
    ''' Receive by range: the listed carpets from ComboBox2 to ComboBox19 ("To") go to the receive
    ''' list, each as Enter in ComboBox2 adds one.
    ''' </summary>
    Private Sub Button46_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button46.Click
        If ComboBox19.Text = "" Then
            MsgBox("Please Select To Carpet No")
            ComboBox19.Focus()
            Exit Sub
        End If
        Dim first As String = ComboBox2.Text
        For Each it As ListViewItem In listMainRec.Items
            If String.Compare(it.Text, first, True) >= 0 And String.Compare(it.Text, ComboBox19.Text, True) <= 0 Then
                ComboBox2.Text = it.Text
                load_data()
            End If
        Next
        Label32.Text = ListView2.Items.Count
    End Sub

    ''' <summary>
    ''' Qnty Wise receive takes the number of carpets from TextBox8, as RadioButton7 does on the Issue tab.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TextBox8.Enabled = RadioButton3.Checked
        Label63.Enabled = RadioButton3.Checked
    End Sub

    ''' <summary>
    ''' Lists the carpets still with finishers of the chosen type: only those of the finisher chosen
    ''' (listed by name, kept in the finishing rows by id) and, with Qnty Wise, of the order, quality,
    ''' design, color and size chosen. A blank box does not narrow the list.
    ''' </summary>
    Private Sub Button48_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button48.Click, cmbFinRec.SelectedIndexChanged, ComboBox13.SelectedIndexChanged, ComboBox17.SelectedIndexChanged, ComboBox16.SelectedIndexChanged, ComboBox15.SelectedIndexChanged, ComboBox14.SelectedIndexChanged
        If tableRec = "" Then Exit Sub
        showrec()
        Dim cmd As New MySqlCommand("select fid from finisher where nam=@nam or fid=@nam", con)
        cmd.Parameters.AddWithValue("@nam", cmbFinRec.Text)
        Dim ids As New List(Of String)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            ids.Add(rd.GetString(0))
        End While
        rd.Close()
        ' listMainRec columns: 1 order, 2 finisher id, 3 quality, 4 design, 5 color, 6 size.
        Dim boxes() As ComboBox = {Nothing, ComboBox14, Nothing, ComboBox13, ComboBox17, ComboBox16, ComboBox15}
        For r As Integer = listMainRec.Items.Count - 1 To 0 Step -1
            Dim keep As Boolean = cmbFinRec.Text = "" OrElse ids.Contains(listMainRec.Items(r).SubItems(2).Text)
            For c As Integer = 1 To 6
                If RadioButton3.Checked AndAlso boxes(c) IsNot Nothing AndAlso boxes(c).Text <> "" AndAlso listMainRec.Items(r).SubItems(c).Text <> boxes(c).Text Then keep = False
            Next
            If Not keep Then listMainRec.Items.RemoveAt(r)
        Next
        show_rec_carpetno()
    End Sub

    Private Sub cmbFinRec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFinRec.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button48_Click(sender, e)
            ComboBox2.Focus()
        End If
    End Sub

    Private Sub ComboBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox13.KeyDown, ComboBox17.KeyDown, ComboBox16.KeyDown, ComboBox15.KeyDown, ComboBox14.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button48_Click(sender, e)
            Dim order() As Control = {ComboBox13, ComboBox17, ComboBox16, ComboBox15, ComboBox14, TextBox8}
            order(Array.IndexOf(order, sender) + 1).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Qnty Wise receive: the first TextBox8 carpets of the list go to the receive list, each as
    ''' Enter in ComboBox2 adds one, and leave the list (as Add does on the Issue tab).
    ''' </summary>
    Private Sub Button43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button43.Click
        If Val(TextBox8.Text) <= 0 Or Val(TextBox8.Text) > listMainRec.Items.Count Then
            MsgBox("Check qnty")
            Exit Sub
        End If
        For q As Integer = 1 To Val(TextBox8.Text)
            ComboBox2.Text = listMainRec.Items(0).Text
            load_data()
            listMainRec.Items.RemoveAt(0)
        Next
        Label32.Text = ListView2.Items.Count
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button43.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Running length on receive: Length shows its length and rate boxes, Height its own.
    ''' </summary>
    Private Sub chkLengthRec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLengthRec.CheckedChanged
        txtlen1Rec.Visible = chkLengthRec.Checked
        txtRate1Rec.Visible = chkLengthRec.Checked
    End Sub

    Private Sub chkHeightRec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHeightRec.CheckedChanged
        txtlen2Rec.Visible = chkHeightRec.Checked
        txtRate2Rec.Visible = chkHeightRec.Checked
    End Sub
End Class
