' Payment entry for one form: queued rows in listPayEntry are saved to the payments or netbal
' table, and a single stored payment can be loaded, edited or deleted. A stored payment is found
' by memo number, supplier id and date, within the process type picked by the mode radio buttons.
' Every query runs on the shared connection con. For finishing, lodfinId must run first: it sets
' the table name tbl that lodfinchaln and the id list read from. showpayment fills the edit boxes
' that updatvouchr and the delete button then use as their row key.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Inserts every row of listPayEntry into payments, then clears the list and reloads the
    ''' challan and purchase-amount views. The rows are inserted in one transaction. If a row fails,
    ''' none is saved, the error message is shown and the list is not cleared, so saving again
    ''' does not duplicate rows.
    ''' </summary>
    Public Function save() As Boolean
        Dim tr As MySqlTransaction = Nothing
        Try
            Dim count As Integer = 0

            If listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
                Exit Function
            End If

            ' Every command in the loop is tied to this transaction, so the Commit or Rollback
            ' below covers all rows together.
            tr = con.BeginTransaction()

            For count = 0 To listPayEntry.Items.Count - 1
                ' The insert gives no column list, so values bind by position to the table's
                ' column order. The list columns are not taken in order: for example, list column
                ' 3 becomes the second value and list column 1 the sixth. Each row needs at least
                ' nine columns, because index 8 is read. A shorter row throws, which rolls the
                ' whole batch back.
                Dim Isrt As String = "insert into payments values(@c0,@c1,@c2,@c3,@c4,@c5,@c6,@c7,@c8)"
                Dim ist As New MySqlCommand(Isrt, con, tr)
                ist.Parameters.AddWithValue("@c0", listPayEntry.Items.Item(count).Text)
                ist.Parameters.AddWithValue("@c1", listPayEntry.Items.Item(count).SubItems(3).Text)
                ist.Parameters.AddWithValue("@c2", listPayEntry.Items.Item(count).SubItems(5).Text)
                ist.Parameters.AddWithValue("@c3", listPayEntry.Items.Item(count).SubItems(4).Text)
                ist.Parameters.AddWithValue("@c4", listPayEntry.Items.Item(count).SubItems(2).Text)
                ist.Parameters.AddWithValue("@c5", listPayEntry.Items.Item(count).SubItems(1).Text)
                ist.Parameters.AddWithValue("@c6", listPayEntry.Items.Item(count).SubItems(8).Text)
                ist.Parameters.AddWithValue("@c7", listPayEntry.Items.Item(count).SubItems(6).Text)
                ist.Parameters.AddWithValue("@c8", listPayEntry.Items.Item(count).SubItems(7).Text)
                ist.ExecuteNonQuery()
            Next
            tr.Commit()
            ' Clearing tr means that if the messages or reloads below throw, the Catch will not
            ' roll back a transaction that has already committed.
            tr = Nothing

            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            listPayEntry.Items.Clear()
            ' Reloading only runs after the commit and the list clear, so the views reflect the
            ' saved rows.
            next_memono()


            load_datapuramt()

        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
      

    End Function
    ''' <summary>
    ''' Same transactional pattern as save, but writes five list columns to netbal: column 2 first,
    ''' then column 0, column 4, column 3 and column 6. Unlike save, it reloads no views after
    ''' success.
    ''' </summary>
    Public Function savenet() As Boolean
        Dim tr As MySqlTransaction = Nothing
        Try
            Dim count As Integer = 0

            If listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
                Exit Function
            End If

            tr = con.BeginTransaction()

            For count = 0 To listPayEntry.Items.Count - 1
                Dim Isrt As String = "insert into netbal values(@c0,@c1,@c2,@c3,@c4)"
                Dim ist As New MySqlCommand(Isrt, con, tr)
                ist.Parameters.AddWithValue("@c0", listPayEntry.Items.Item(count).SubItems(2).Text)
                ist.Parameters.AddWithValue("@c1", listPayEntry.Items.Item(count).Text)
                ist.Parameters.AddWithValue("@c2", listPayEntry.Items.Item(count).SubItems(4).Text)
                ist.Parameters.AddWithValue("@c3", listPayEntry.Items.Item(count).SubItems(3).Text)
                ist.Parameters.AddWithValue("@c4", listPayEntry.Items.Item(count).SubItems(6).Text)
                ist.ExecuteNonQuery()
            Next
            tr.Commit()
            tr = Nothing

            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            listPayEntry.Items.Clear()
           

        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try


    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' RadioButton6 picks the target table: netbal when checked, payments otherwise.
        If RadioButton6.Checked = False Then


            Call save()
            ' After a successful save the list is cleared, so i becomes 0. After an empty list or
            ' a failure, i keeps the unchanged row count.
            i = listPayEntry.Items.Count
        Else

            Call savenet()
            i = listPayEntry.Items.Count
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel1.Visible = True
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Visible = False
    End Sub

    Private Sub rbPayBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayBank.CheckedChanged
        ' Copies the radio button's caption into the bank field. The handler does not test
        ' Checked, so it also runs when this button is unchecked.
        txtBankName.Text = rbPayBank.Text

    End Sub

    Private Sub rbPayCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayCash.CheckedChanged
        txtBankName.Text = rbPayCash.Text

    End Sub

    Private Sub cmbnam_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbnam.KeyDown
        ' Enter re-runs the purchase-amount load, but only while Panel1 is shown and the
        ' carpet-purchase or finishing mode is selected.
        If e.KeyCode = Keys.Enter Then
            If Panel1.Visible = True Then
                If RadioButton3.Checked = True Or rdofinishing.Checked = True Then

                    load_datapuramt()

                End If

            End If


        End If
    End Sub

    Private Sub cmbnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnam.SelectedIndexChanged
        ' The challan list comes from loadchnobyid in non-finishing modes. In finishing mode it
        ' comes from lodfinchaln, which reads the table chosen by lodfinId.
        If rdofinishing.Checked = False Then


            Call loadchnobyid()

        End If
        If rdofinishing.Checked = True Then

            ' Errors from the finishing challan load are discarded here, so the challan list may
            ' simply stay empty.
            Try

                Call lodfinchaln()
            Catch ex As Exception

            End Try

        End If


        If Panel1.Visible = True Then

            If RadioButton3.Checked = True Then
                load_datapuramt()

            ElseIf rdofinishing.Checked = True Then

            End If

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds cmbbilno's items and autocomplete list with the distinct challan numbers for the
    ''' selected id.
    ''' </summary>
    Function lodfinchaln()
        cmbbilno.AutoCompleteCustomSource.Clear()
        cmbbilno.Items.Clear()
        cmbbilno.Text = ""

        ' The table name cannot be a query parameter, so it is joined into the text. tbl must
        ' already hold a table name set by lodfinId.
        Dim str As String = "select distinct(challan) from " & tbl & " where id=@id"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        ' The reader holds the shared connection until it is closed, and the connector allows one
        ' open reader per connection. That is why Finally closes it even when a value fails to
        ' convert.
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try

            Do While rd.Read

                cmbbilno.Items.Add(rd.GetValue(0))

                cmbbilno.AutoCompleteCustomSource.Add(CType(rd.GetValue(0), String))

            Loop


            rd.Close()
        Catch ex As Exception
        Finally
            rd.Close()
        End Try

    End Function
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        PanelUpdat.Visible = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PanelUpdat.Visible = True
    End Sub
    ''' <summary>
    ''' Updates one payment row, matched by the old memo number, supplier id and old date in txtdat.
    ''' The date is moved to txtnewdat together with the amount, remarks and slip number.
    ''' RadioButton2 means Purchase Material, RadioButton3 Purchase Carpet and rdofinishing
    ''' Finishing.
    ''' </summary>
    Function updatvouchr() As Boolean
        Dim str As String

        If RadioButton2.Checked = True Then
            str = "update payments set amount =@amount, dat=@newdat, remarks =@remarks, slipno =@slipno where ddno =@ddno and id =@id and dat=@dat and processof='Purchase Material'"

        ElseIf RadioButton3.Checked = True Then

            str = "update payments set amount =@amount, dat=@newdat, remarks =@remarks, slipno =@slipno where ddno =@ddno and id =@id and dat=@dat and processof='Purchase Carpet'"
        ElseIf rdofinishing.Checked = True Then
            str = "update payments set amount =@amount, dat=@newdat, remarks =@remarks, slipno =@slipno where ddno =@ddno and id =@id and dat=@dat and processof='Finishing'"
        Else
            ' The remaining mode, Weaver, is Weaving here.
            str = "update payments set amount =@amount, dat=@newdat, remarks =@remarks, slipno =@slipno where ddno =@ddno and id =@id and dat=@dat and processof='Weaving'"

        End If
        Dim cmd As New MySqlCommand(str, con)
        ' Parameters are bound as the text box strings, so the server converts them to the column
        ' types.
        cmd.Parameters.AddWithValue("@amount", txtamount.Text)
        cmd.Parameters.AddWithValue("@newdat", txtnewdat.Text)
        cmd.Parameters.AddWithValue("@remarks", txtremrk.Text)
        cmd.Parameters.AddWithValue("@slipno", txtbilno.Text)
        cmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@dat", txtdat.Text)

        Try
            ' On failure the panel stays open and the error message is shown.
            cmd.ExecuteNonQuery()
            PanelUpdat.Visible = False
            MsgBox(" Successfully Updated", MsgBoxStyle.Information, "Success !")


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Call updatvouchr()

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Try
            showpayment()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Loads a stored payment into the edit boxes, using the same key and process mapping as the
    ''' update and delete code. If several rows match, the last row read leaves its values in the
    ''' boxes.
    ''' </summary>
    Function showpayment()

        Dim str As String
        If rdoweavr.Checked = True Then

            str = "select dat,amount,remarks,slipno from payments where ddno=@ddno and processof='Weaving'and id= @id and dat= @dat"
        ElseIf rdofinishing.Checked = True Then
            str = "select dat,amount,remarks,slipno from payments where ddno=@ddno and processof='Finishing'and id= @id and dat= @dat"
        ElseIf RadioButton2.Checked = True Then

            str = "select dat,amount,remarks,slipno from payments where ddno=@ddno and processof='Purchase Material'and id= @id and dat= @dat"

        Else
            str = "select dat,amount,remarks,slipno from payments where ddno=@ddno and processof='Purchase Carpet'and id= @id and dat= @dat"

        End If

        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@dat", txtdat.Text)
        ' ExecuteReader sits outside the Try, so a failing query goes straight to Button11's
        ' handler and its message box.
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try

            Do While rd.Read
                ' Writing txtdat raises its TextChanged handler, which reveals txtnewdat.
                ' txtnewdat starts out equal to the old date, so an update with no edits keeps the
                ' date unchanged.
                txtdat.Text = rd.GetValue(0)
                txtnewdat.Text = rd.GetValue(0)
                txtamount.Text = rd.GetValue(1)
                txtremrk.Text = rd.GetValue(2)
                txtbilno.Text = rd.GetValue(3)


            Loop



            rd.Close()
        Catch ex As Exception
            rd.Close()
            ' A failed read also closes and reopens the shared connection.
            con.Close()
            con.Open()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")

        End Try
    End Function


    ''' <summary>
    ''' Deletes the rows matching memo number, supplier id, date and the selected process.
    ''' Afterwards the material list reloads in material mode, and the purchase list reloads in
    ''' every other mode.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim str As String
        If RadioButton2.Checked = True Then
            str = "delete from payments where ddno=@ddno and processof='Purchase Material'and id= @id and dat=@dat"
        ElseIf RadioButton3.Checked = True Then
            str = "delete from payments where ddno=@ddno and processof='Purchase Carpet'and id= @id and dat=@dat"
        ElseIf rdofinishing.Checked = True Then
            str = "delete from payments where ddno=@ddno and processof='Finishing'and id= @id and dat=@dat"
        Else
            str = "delete from payments where ddno=@ddno and processof='Weaving'and id= @id and dat=@dat"

        End If
        Try


            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@dat", txtdat.Text)


            cmd.ExecuteNonQuery()
            PanelUpdat.Visible = False

            MsgBox(" Successfully Deleted", MsgBoxStyle.Information, "Success !")


            If RadioButton2.Checked = True Then
                load_purmat()
            Else
                load_datapur()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtdat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdat.TextChanged
        txtnewdat.Visible = True
    End Sub

    Private Sub cmbbilno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbilno.SelectedIndexChanged
        
    End Sub

    Private Sub cmbIfintyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIfintyp.SelectedIndexChanged
        Try
            Call lodfinId()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the table suffix for the chosen finishing type, builds tbl as "finishing" followed
    ''' by that suffix, and then fills cmbnam with that table's distinct ids.
    ''' </summary>
    Function lodfinId()
        Dim str As String = "select tablename from finishingtype where finishingname=@finishingname"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@finishingname", cmbIfintyp.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader

        Try
            ' If several rows match, the last one sets tbl. If none match, tbl keeps its previous
            ' value, so the id list comes from the previously chosen table.
            Do While rd.Read
                tbl = "finishing" & rd.GetString(0)

            Loop

            rd.Close()
        Catch ex As Exception
            rd.Close()


        End Try

        ' Any error while loading the ids is discarded, so cmbnam can be left cleared and empty.
        Try


            cmbnam.AutoCompleteCustomSource.Clear()
            cmbnam.Items.Clear()
            cmbnam.Text = ""
            Dim str2 As String = "select distinct(id) from " & tbl & ""
            Dim cmd2 As New MySqlCommand(str2, con)
            Dim rd2 As MySqlDataReader = cmd2.ExecuteReader
            Try
                Do While rd2.Read
                    cmbnam.Items.Add(rd2.GetValue(0))
                    cmbnam.AutoCompleteCustomSource.Add(CType(rd2.GetValue(0), String))
                Loop
                rd2.Close()
            Catch ex As Exception
            Finally
                rd2.Close()

            End Try

        Catch ex As Exception

        End Try

    End Function


    Private Sub chkalYd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalYd.CheckedChanged
        If chkalYd.Checked = True Then
            ' The two unit boxes are kept mutually exclusive. Unchecking the other box runs its
            ' handler, which does nothing when unchecked, so there is no loop.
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

    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' The checkbox maps directly to the entry side: Cr when checked, Dr when cleared.
        If CheckBox3.Checked = True Then
            cmbdrcr.Text = "Cr"
        Else
            cmbdrcr.Text = "Dr"
        End If
    End Sub
End Class
