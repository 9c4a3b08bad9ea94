Imports MySql.Data.MySqlClient

Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    ' The same bodies as PakingList's: party ids from contractor, and the next carpet number after
    ' the last one in carpetno.
    Public Function aoto_nam()
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(cid) from contractor order by cid ", con).ExecuteReader
        While (dr.Read() = True)
            txtnameid.Items.Add(dr.GetString(0))
            txtnameid.AutoCompleteCustomSource.Add(dr.GetString(0))
        End While
        dr.Close()
    End Function
    Public Function auto_crptno()
        Dim crptno2 As String = ""
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(carpetno) from carpetno", con).ExecuteReader
        While dr.Read() = True
            crptno2 = dr.GetValue(0)
        End While
        dr.Close()
        Try
            txtcarpetno.Text = CDbl(crptno2) + 1
        Catch ex As Exception
            txtcarpetno.Text = crptno2
        End Try
    End Function

    ''' <summary>
    ''' Adds the item to the list: amount = area × rate, balance = amount less the penalty. With a
    ''' quantity above 1 the carpets get consecutive numbers from the one typed.
    ''' </summary>
    Private Sub btnaddlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddlist.Click
        txttotal.Text = Format(Val(txtarea.Text) * Val(txtrate.Text), "0.00")
        txtbalance.Text = Val(txttotal.Text) - Val(txtremarks.Text)
        If check_size(cmbsiz.Text) = False Then Exit Sub
        For k As Integer = 1 To Val(txtqntt.Text)
            ' A returned carpet is already in purchase; any other must be new.
            If CheckBox1.Checked = False AndAlso check() = True Then Exit Sub
            CarpetNo = txtcarpetno.Text
            If adddata_list() <> True Then Exit Sub
            If IsNumeric(CarpetNo) Then txtcarpetno.Text = CDbl(CarpetNo) + 1
        Next
        clear_add()
        btnsavedata.Enabled = True
    End Sub

    ' Yard, Inch and Piece recalculate the area as Feet and Meter do.
    Private Sub Rdyard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdyard.Click, RadioButton1.Click, rdpcs.Click
        cmbsiz_TextChanged(sender, e)
    End Sub

    Private Sub BtnRemuv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemuv.Click
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        ListView1.Items.RemoveAt(ListView1.SelectedIndices(0))
        i = i - 1
    End Sub

    ''' <summary>
    ''' Saves each listed carpet into purchase and into the stock table chosen (in stock), and its
    ''' number into carpetno; with Return Carpet the carpet shown is returned instead.
    ''' </summary>
    Private Sub btnpanelSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpanelSave.Click
        If CheckBox1.Checked = True Then
            return_carpet()
            Panelprinttype.Visible = False
            Exit Sub
        End If
        Dim stock As String = "finishedstock"
        If RadioRaw.Checked = True Then
            stock = "rawstock"
        ElseIf RadioTemporary.Checked = True Then
            stock = "tempstock"
        End If
        Dim unitName As String = "I"
        If radmeter.Checked = True Then
            unitName = "M"
        ElseIf radfeet.Checked = True Then
            unitName = "F"
        ElseIf Rdyard.Checked = True Then
            unitName = "Y"
        ElseIf rdpcs.Checked = True Then
            unitName = "P"
        End If
        Try
            For Each itm As ListViewItem In ListView1.Items
                Dim cmd As New MySqlCommand("insert into purchase values(@osno,@dat,@challan,@baleno,@sid,@quality,@design,@siz,@color,@rate,@len,@remarks,@shape,@remark,@weight,@yearcod,@sno)", con)
                cmd.Parameters.AddWithValue("@osno", txtorderno.Text)
                cmd.Parameters.AddWithValue("@dat", cmbdat.Text)
                cmd.Parameters.AddWithValue("@challan", txtchallan.Text)
                cmd.Parameters.AddWithValue("@baleno", itm.Text)
                cmd.Parameters.AddWithValue("@sid", txtnameid.Text)
                cmd.Parameters.AddWithValue("@quality", itm.SubItems(1).Text)
                cmd.Parameters.AddWithValue("@design", itm.SubItems(2).Text)
                cmd.Parameters.AddWithValue("@siz", itm.SubItems(3).Text)
                cmd.Parameters.AddWithValue("@color", itm.SubItems(4).Text)
                cmd.Parameters.AddWithValue("@rate", itm.SubItems(6).Text)
                cmd.Parameters.AddWithValue("@len", unitName)
                cmd.Parameters.AddWithValue("@remarks", itm.SubItems(10).Text)
                cmd.Parameters.AddWithValue("@shape", itm.SubItems(9).Text)
                cmd.Parameters.AddWithValue("@remark", itm.SubItems(13).Text)
                cmd.Parameters.AddWithValue("@weight", txtweight.Text)
                cmd.Parameters.AddWithValue("@yearcod", itm.SubItems(12).Text)
                cmd.Parameters.AddWithValue("@sno", txtsrno.Text)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "insert into " & stock & " values(@osno,@baleno,@quality,@design,@siz,@color,@shape,1,@len,@rejected,@remark,@dat,@sno)"
                cmd.Parameters.AddWithValue("@rejected", itm.SubItems(8).Text)
                cmd.ExecuteNonQuery()
                Try
                    cmd.CommandText = "insert into carpetno values(@baleno)"
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            MsgBox("Data Saved Successfully", MsgBoxStyle.Information, "Saved")
            ListView1.Items.Clear()
            i = 0
            Panelprinttype.Visible = False
            btnsavedata.Enabled = False
            MaxChallan()
            auto_crptno()
        Catch ex As Exception
            MsgBox("Error while saving data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New Contractor
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New purchasematerial
        f.Show()
    End Sub

    Private Sub btnCreateCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCollection.Click
        Dim f As New createCollection
        f.ShowDialog()
    End Sub

    ' Reloads the masters (after Create ID / Create Master).
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        cmbquality.Items.Clear()
        cmbdesign.Items.Clear()
        cmbsiz.Items.Clear()
        cmbcolor.Items.Clear()
        loadAll()
        txtnameid.Items.Clear()
        aoto_nam()
    End Sub
End Class
