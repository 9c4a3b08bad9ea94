' Captures one costing entry for a design: material lines (map, woollen yarn, tar, sut, tharry,
' silk, other material) each with a quantity and a rate, plus labour rates such as dyeing, weaving
' and clipping. Typing in a rate box recomputes that line's amount through calculate_amount into a
' paired TextBox. Button1 checks the required fields, puts "-" into empty optional boxes, then
' save writes one row to ccosting through con and swaps the form for a fresh copy. Button2 closes
' without saving.
Imports System.IO.Directory
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Partial Public Class Ind_Orderdetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save entry point: all nine required boxes must be non-empty, otherwise only a message is
    ''' shown and nothing is written.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtmap.Text = "" Or txtwoolenyarn.Text = "" Or txttar.Text = "" Or txtsut.Text = "" Or txttharry.Text = "" Or txtsilk.Text = "" Or txtqulty.Text = "" Or txtdesgnno.Text = "" Or txtcolor.Text = "" Then
            MsgBox("Some fields are blank,Please Fill it")
        Else
            ' Optional boxes that are still empty get "-" so they never hold an empty string after
            ' this point.
            If txtsilk.Text = "" Then txtsilk.Text = "-"
            If txtqulty.Text = "" Then txtqulty.Text = "-"
            If txtpono.Text = "" Then txtpono.Text = "-"
            If txtdygchg.Text = "" Then txtdygchg.Text = "-"
            If txtweavng.Text = "" Then txtweavng.Text = "-"
            If txtcliping.Text = "" Then txtcliping.Text = "-"
            If txtstreching.Text = "" Then txtstreching.Text = "-"
            If txtwashing.Text = "" Then txtwashing.Text = "-"
            If txtbinding.Text = "" Then txtbinding.Text = "-"
            If txtreparing.Text = "" Then txtreparing.Text = "-"
            If txtfinising.Text = "" Then txtfinising.Text = "-"
            If txtotherchg.Text = "" Then txtotherchg.Text = "-"

            ' Runs only after the required-field check and the "-" defaults have been applied.
            save()
        End If

    End Sub
    ''' <summary>
    ''' Builds and runs the insert, then replaces this form with a new blank instance. No exception
    ''' handling here, so a failing ExecuteNonQuery propagates to Button1_Click before any message
    ''' or close happens.
    ''' </summary>
    Public Function save()
        Dim cmd As New MySqlCommand
        Dim query As String
        ' The VALUES list has no column names, so its 33 placeholders are matched to ccosting's
        ' columns by position; the table's column order must match this list exactly.
        query = "insert into ccosting values(@desgnno,@date,@qulty,@color,@pono,@maprat,@woolenyarn,@woolqnty,@woolrat,@tar,@tarqnty,@tarrat,@sut,@sutqnty,@sutrat,@tharry,@tharryqnt,@tharryrat,@silk,@silkqnty,@silkrat,@othermat,@othermatqnty,@othermatrat,@dyngrat,@weavrat,@clipngrat,@strechngrat,@washngrat,@bindngrat,@reprngrat,@finisngrat,@othrrat)"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@desgnno", Me.txtdesgnno.Text)
        ' The picker's displayed text is sent, so the stored date string follows whatever Format
        ' the picker is set to.
        cmd.Parameters.AddWithValue("@date", DateTimePicker1.Text)
        cmd.Parameters.AddWithValue("@qulty", Me.txtqulty.Text)
        cmd.Parameters.AddWithValue("@color", Me.txtcolor.Text)
        cmd.Parameters.AddWithValue("@pono", Me.txtpono.Text)
        cmd.Parameters.AddWithValue("@maprat", Me.txtmaprat.Text)
        cmd.Parameters.AddWithValue("@woolenyarn", Me.txtwoolenyarn.Text)
        cmd.Parameters.AddWithValue("@woolqnty", Me.txtwoolqnty.Text)
        cmd.Parameters.AddWithValue("@woolrat", Me.txtwoolrat.Text)
        cmd.Parameters.AddWithValue("@tar", Me.txttar.Text)
        cmd.Parameters.AddWithValue("@tarqnty", Me.txttarqnty.Text)
        cmd.Parameters.AddWithValue("@tarrat", Me.txttarrat.Text)
        cmd.Parameters.AddWithValue("@sut", Me.txtsut.Text)
        cmd.Parameters.AddWithValue("@sutqnty", Me.txtsutqnty.Text)
        cmd.Parameters.AddWithValue("@sutrat", Me.txtsutrat.Text)
        cmd.Parameters.AddWithValue("@tharry", Me.txttharry.Text)
        cmd.Parameters.AddWithValue("@tharryqnt", Me.txttharryqnt.Text)
        cmd.Parameters.AddWithValue("@tharryrat", Me.txttharryrat.Text)
        cmd.Parameters.AddWithValue("@silk", Me.txtsilk.Text)
        cmd.Parameters.AddWithValue("@silkqnty", Me.txtsilkqnty.Text)
        cmd.Parameters.AddWithValue("@silkrat", Me.txtsilkrat.Text)
        cmd.Parameters.AddWithValue("@othermat", Me.txtothermat.Text)
        cmd.Parameters.AddWithValue("@othermatqnty", Me.txtothermatqnty.Text)
        cmd.Parameters.AddWithValue("@othermatrat", Me.txtothermatrat.Text)
        cmd.Parameters.AddWithValue("@dyngrat", Me.txtdyngrat.Text)
        cmd.Parameters.AddWithValue("@weavrat", Me.txtweavrat.Text)
        cmd.Parameters.AddWithValue("@clipngrat", Me.txtclipngrat.Text)
        cmd.Parameters.AddWithValue("@strechngrat", Me.txtstrechngrat.Text)
        cmd.Parameters.AddWithValue("@washngrat", Me.txtwashngrat.Text)
        cmd.Parameters.AddWithValue("@bindngrat", Me.txtbindngrat.Text)
        cmd.Parameters.AddWithValue("@reprngrat", Me.txtreprngrat.Text)
        cmd.Parameters.AddWithValue("@finisngrat", Me.txtfinisngrat.Text)
        cmd.Parameters.AddWithValue("@othrrat", Me.txtothrrat.Text)
        ' Only rates and quantities are sent; the computed amount boxes (TextBox1, TextBox2 and
        ' the rest) are not part of the insert.
        cmd.ExecuteNonQuery()
        MsgBox("Data Saved")
        ' Closing and opening a new Ind_Orderdetail gives the user empty fields for the next entry
        ' instead of clearing each box by hand.
        Me.Close()
        Dim obj As New Ind_Orderdetail
        obj.Show()
        obj.Focus()
    End Function

    ''' <summary>
    ''' Closes without saving; nothing entered on the form is written.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Each rate handler follows this pattern: the amount refreshes only when the rate text
    ''' changes, so editing the quantity afterwards leaves the old amount until the rate is touched
    ''' again.
    ''' </summary>
    Private Sub txtmaprat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmaprat.TextChanged
        Try
            TextBox1.Text = calculate_amount(txtmapqnty.Text, txtmaprat.Text)
        Catch ex As Exception
            ' Any exception from calculate_amount, whatever its cause, shows 0 instead; the
            ' integer becomes the text "0".
            TextBox1.Text = 0
        End Try
        ' This is the only handler that enables Button1, so the save button becomes usable once
        ' the map rate has been edited.
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Woollen yarn amount goes to TextBox2 from txtwoolqnty and txtwoolrat.
    ''' </summary>
    Private Sub txtwoolrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwoolrat.TextChanged
        Try
            TextBox2.Text = calculate_amount(txtwoolqnty.Text, txtwoolrat.Text)
        Catch ex As Exception
            TextBox2.Text = 0
        End Try

    End Sub

    ''' <summary>
    ''' Tar amount in TextBox3, same pattern as the map line.
    ''' </summary>
    Private Sub txttarrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttarrat.TextChanged
        Try
            TextBox3.Text = calculate_amount(txttarqnty.Text, txttarrat.Text)
        Catch ex As Exception
            TextBox3.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Sut amount in TextBox4.
    ''' </summary>
    Private Sub txtsutrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsutrat.TextChanged
        Try
            TextBox4.Text = calculate_amount(txtsutqnty.Text, txtsutrat.Text)
        Catch ex As Exception
            TextBox4.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Tharry amount in TextBox5; its quantity box is txttharryqnt, not a "qnty" name.
    ''' </summary>
    Private Sub txttharryrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttharryrat.TextChanged
        Try
            TextBox5.Text = calculate_amount(txttharryqnt.Text, txttharryrat.Text)
        Catch ex As Exception
            TextBox5.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Silk and other-material amounts go to TextBox82 and TextBox83, not to the next numbers after
    ''' TextBox5.
    ''' </summary>
    Private Sub txtsilkrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsilkrat.TextChanged
        Try
            TextBox82.Text = calculate_amount(txtsilkqnty.Text, txtsilkrat.Text)
        Catch ex As Exception
            TextBox82.Text = 0
        End Try

    End Sub


    Private Sub txtothermatrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtothermatrat.TextChanged
        Try
            TextBox83.Text = calculate_amount(txtothermatqnty.Text, txtothermatrat.Text)
        Catch ex As Exception
            TextBox83.Text = 0
        End Try

    End Sub


    ''' <summary>
    ''' Labour lines use their own quantity boxes (txtdyngqnty, txtweavqnty, txtclipngqnty), which
    ''' are not sent by save; only the rates are stored.
    ''' </summary>
    Private Sub txtdyngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdyngrat.TextChanged
        Try
            TextBox84.Text = calculate_amount(txtdyngqnty.Text, txtdyngrat.Text)
        Catch ex As Exception
            TextBox84.Text = 0
        End Try
    End Sub

    Private Sub txtweavrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtweavrat.TextChanged
        Try
            TextBox85.Text = calculate_amount(txtweavqnty.Text, txtweavrat.Text)
        Catch ex As Exception
            TextBox85.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Clipping amount lands in TextBox86; stretching, washing and the other labour rates have no
    ''' amount handler here, so they are stored without a computed amount.
    ''' </summary>
    Private Sub txtclipngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclipngrat.TextChanged
        Try
            TextBox86.Text = calculate_amount(txtclipngqnty.Text, txtclipngrat.Text)
        Catch ex As Exception
            TextBox86.Text = 0
        End Try

    End Sub

End Class
