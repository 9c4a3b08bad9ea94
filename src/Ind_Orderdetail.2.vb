Imports MySql.Data.MySqlClient

Partial Class Ind_Orderdetail
    Inherits System.Windows.Forms.Form

    Sub update_data()
        Dim cmd As New MySqlCommand
        Try
            ' qulty, color and pono are set to the same values they are matched on, so this
            ' statement can only change the other columns of a row already keyed by design,
            ' quality, colour and PO number.
            Dim quer As String = "update ccosting set dat=@dat,qulty =@qulty, color =@color, pono =@pono,maprate=@maprate,wool =@wool,woolqnty=@woolqnty,woolrate=@woolrate,tar =@tar,tarqnty =@tarqnty,tarrate=@tarrate,soot =@soot,sootqnty=@sootqnty,sootrate=@sootrate,tharry =@tharry,tharryqnty=@tharryqnty,tharryrate=@tharryrate,silk =@silk,silkqnty=@silkqnty,silkrate=@silkrate, othermat =@othermat,othermatqnty=@othermatqnty,othermatrate=@othermatrate,dyngchg =@dyngchg, weavchg =@weavchg, clipchg=@clipchg,strechg = @strechg,washchg =@washchg, bindchg =@bindchg, repchg =@repchg, finchg =@finchg where design =@design and qulty =@qulty and color =@color and pono =@pono"
            cmd = New MySqlCommand(quer, con)
            ' Every value, the date included, is sent as the control's text, so the server
            ' converts each one to its column type. The date is in whatever format the picker
            ' displays.
            cmd.Parameters.AddWithValue("@dat", Me.DateTimePicker1.Text)
            cmd.Parameters.AddWithValue("@qulty", Me.txtqulty.Text)
            cmd.Parameters.AddWithValue("@color", Me.txtcolor.Text)
            cmd.Parameters.AddWithValue("@pono", Me.txtpono.Text)
            cmd.Parameters.AddWithValue("@maprate", Me.txtmaprat.Text)
            cmd.Parameters.AddWithValue("@wool", Me.txtwoolenyarn.Text)
            cmd.Parameters.AddWithValue("@woolqnty", Me.txtwoolqnty.Text)
            cmd.Parameters.AddWithValue("@woolrate", Me.txtwoolrat.Text)
            cmd.Parameters.AddWithValue("@tar", Me.txttar.Text)
            cmd.Parameters.AddWithValue("@tarqnty", Me.txttarqnty.Text)
            cmd.Parameters.AddWithValue("@tarrate", Me.txttarrat.Text)
            cmd.Parameters.AddWithValue("@soot", Me.txtsut.Text)
            cmd.Parameters.AddWithValue("@sootqnty", Me.txtsutqnty.Text)
            cmd.Parameters.AddWithValue("@sootrate", Me.txtsutrat.Text)
            cmd.Parameters.AddWithValue("@tharry", Me.txttharry.Text)
            cmd.Parameters.AddWithValue("@tharryqnty", Me.txttharryqnt.Text)
            cmd.Parameters.AddWithValue("@tharryrate", Me.txttharryrat.Text)
            cmd.Parameters.AddWithValue("@silk", Me.txtsilk.Text)
            cmd.Parameters.AddWithValue("@silkqnty", Me.txtsilkqnty.Text)
            cmd.Parameters.AddWithValue("@silkrate", Me.txtsilkrat.Text)
            cmd.Parameters.AddWithValue("@othermat", Me.txtothermat.Text)
            cmd.Parameters.AddWithValue("@othermatqnty", Me.txtothermatqnty.Text)
            cmd.Parameters.AddWithValue("@othermatrate", Me.txtothermatrat.Text)
            cmd.Parameters.AddWithValue("@dyngchg", Me.txtdyngrat.Text)
            cmd.Parameters.AddWithValue("@weavchg", Me.txtweavrat.Text)
            cmd.Parameters.AddWithValue("@clipchg", Me.txtclipngrat.Text)
            cmd.Parameters.AddWithValue("@strechg", Me.txtstrechngrat.Text)
            cmd.Parameters.AddWithValue("@washchg", Me.txtwashngrat.Text)
            cmd.Parameters.AddWithValue("@bindchg", Me.txtbindngrat.Text)
            cmd.Parameters.AddWithValue("@repchg", Me.txtreprngrat.Text)
            cmd.Parameters.AddWithValue("@finchg", Me.txtfinisngrat.Text)
            cmd.Parameters.AddWithValue("@design", Me.txtdesgnno.Text)
            ' The count of affected rows is not read, so the success message below also appears
            ' when no row matched the four keys.
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Any exception gives the same message. Its details are discarded, and Exit Sub keeps
            ' the success message from following.
            MsgBox("Unable to update")
            Exit Sub
        End Try
        MsgBox("Data Updated Successfully !")
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Design, quality, colour and PO number form the WHERE clause, so the update runs only
        ' when all four are filled. Only the first empty field is reported.
        If txtdesgnno.Text = "" Then
            MsgBox("Please Enter txt design no Fields ")
        ElseIf txtqulty.Text = "" Then
            MsgBox("Please Enter Quality Fields ")
        ElseIf txtcolor.Text = "" Then
            MsgBox("Please Enter Colour Fields ")
        ElseIf txtpono.Text = "" Then
            MsgBox("Please Enter PoNo Fields ")
        Else
            update_data()
        End If
    End Sub

    Private Sub txtpono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpono.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Colour is not required here, so Ad can be passed on empty.
        If txtqulty.Text = "" Or txtdesgnno.Text = "" Then
            ' Focus goes to quality even when only the design is missing.
            txtqulty.Focus()
            MsgBox("Please Fill quality,Design ", vbExclamation, "Define quality")
            Exit Sub
        End If

        ' These are assigned before the modal dialog opens, so they hold this form's current
        ' values while it is shown.
        Aq = txtqulty.Text
        Ac = txtdesgnno.Text
        Ad = txtcolor.Text
        Dim f As New Form47
        f.ShowDialog()

    End Sub

    Private Sub Ind_Orderdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_pono()

    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesgnno.KeyDown
        ' Only the Enter key on an empty design shows a message. A selection from the list loads
        ' without that check.
        If e.KeyCode = Keys.Enter Then
            If txtdesgnno.Text = "" Then
                MsgBox("Please Enter Design ")
                Exit Sub
            Else
                load_data()
            End If
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesgnno.SelectedIndexChanged
        load_data()

    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Closing and opening a new instance clears every field. This handler does not return
        ' until the new dialog is closed.
        Me.Close()
        Dim f As New Ind_Orderdetail
        f.ShowDialog()
        f.Focus()
    End Sub
End Class
