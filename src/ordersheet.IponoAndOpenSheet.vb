Imports MySql.Data.MySqlClient
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        ' Declared without an initial value, so the Catch below checks for Nothing before closing
        ' it; an exception thrown before ExecuteReader returns leaves it unset.
        Dim drr As MySqlDataReader

        Dim rs As DialogResult

        ' Generating the IPONO needs an ADMIN login first. Any failure here shows a message and
        ' leaves the handler before the confirmation prompt.
        Try
            Dim tp As Integer = 0
            Dim sql As String
            ' The credentials go in as parameters. The query returns the distinct user types
            ' stored for that exact username and password pair.
            sql = "select distinct(type) from users where username=@username and password=@password"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(sql, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            cmd.Parameters.AddWithValue("@password", txtpassword.Text)
            drr = cmd.ExecuteReader
            ' Only the first row is checked, because of the Exit While below. tp = 1 records that
            ' the credentials matched at least one row. Any type other than "ADMIN" closes the
            ' reader and stops with "You Are Not Authorized".
            While drr.Read()
                tp = 1
                If drr.GetString(0) <> "ADMIN" Then
                    drr.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                Exit While
            End While
            drr.Close()
            ' tp still 0 means the reader returned no rows, so the username and password pair does
            ' not exist.
            If tp = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If
        Catch ex As Exception
            ' The reader is closed here so the shared connection can run the next command after a
            ' failed read.
            If drr IsNot Nothing AndAlso Not drr.IsClosed Then
                drr.Close()
            End If
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Only a Yes answer marks the order sheet authorised; No leaves the handler with nothing
        ' written.
        rs = MsgBox("Are you sure to Generate IPONO?", MsgBoxStyle.YesNo, "Conformation")

        If rs = DialogResult.Yes Then

            Try
                Dim cmd As MySqlCommand
                Dim iUpdt As String = "update ordersheet set auth='1' where osno=@osno"
                ' When orders are saved to every company, the same update runs once for each entry
                ' in CompanyIDList. SetConnection is called with the matching IsDefaultList and
                ' CompanyIDList entries before the command is built on components.con. A failure
                ' partway through skips the remaining companies and the success message.
                If TORVAVIK.components.IsOrderSaveToAllCompanies = True Then
                    For i = 0 To TORVAVIK.components.CompanyIDList.Count - 1
                        TORVAVIK.components.SetConnection(TORVAVIK.components.IsDefaultList(i), TORVAVIK.components.CompanyIDList(i))
                        cmd = New MySqlCommand(iUpdt, TORVAVIK.components.con)
                        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd.ExecuteNonQuery()
                    Next
                Else
                    ' Otherwise the update runs once, on whatever connection components.con
                    ' currently holds.
                    cmd = New MySqlCommand(iUpdt, TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd.ExecuteNonQuery()
                End If

                ' The login fields are cleared and the panel is hidden only after the update
                ' succeeds; on an error they keep their values.
                MsgBox("IPONO generated Successfully.")
                txtpassword.Text = ""
                txtusername.Text = ""
                Panel14.Visible = False

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Hides the login panel without changing the order sheet.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles the side panel between its collapsed width of 20, the state the form loads in, and
    ''' an open width of 250. The arrow on the button flips to match.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If Panel3.Width > 20 Then
            Panel3.Width = 20
            Button19.Text = "<"
        Else
            Panel3.Width = 250
            Button19.Text = ">"
        End If
    End Sub

    ''' <summary>
    ''' Size is typed as width and length, for example "5x8" or "2.5X3.5". Only digits, "x" or "X",
    ''' the decimal point and Backspace pass through. Setting Handled to True swallows every other
    ''' key.
    ''' </summary>
    Private Sub txtsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsize.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtBales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBales.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves the cursor along a fixed field order: ComboBox1, then txtply, then txtWarp.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtply.Focus()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub


    Private Sub txtply_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtply.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtWarp.Focus()
        End If
    End Sub

    Private Sub txtply_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtply.TextChanged
    End Sub

    ''' <summary>
    ''' Enter in the username moves to the password, and Enter in the password moves to Button17.
    ''' The login can be completed from the keyboard, but the button still has to be pressed.
    ''' </summary>
    Private Sub txtusername_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtusername.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpassword.Focus()
        End If
    End Sub

    Private Sub txtusername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtusername.TextChanged

    End Sub

    Private Sub txtpassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button17.Focus()
        End If
    End Sub

    Private Sub txtpassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpassword.TextChanged

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Enter turns the number of days into a delivery date. An empty or non-integer value only
    ''' shows a message and leaves txtdd unchanged.
    ''' </summary>
    Private Sub txtdays_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdays.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtdays.Text = "" Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Else
                Dim DTime As Integer
                If Not Integer.TryParse(txtdays.Text, DTime) Then
                    MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                    Exit Sub
                End If
                ' txtdd becomes txtdate plus DTime days. For example, 30 puts the delivery date
                ' thirty days after the order date. A negative number moves it earlier.
                txtdd.Value = DateAdd(DateInterval.Day, DTime, txtdate.Value)
                txtdd.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the Enter logic when the field loses focus. On a valid number it moves focus to
    ''' txtdd, so the delivery date is filled in however the user leaves the box.
    ''' </summary>
    Private Sub txtdays_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdays.LostFocus
        If txtdays.Text = "" Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
        Else
            Dim DTime As Integer
            If Not Integer.TryParse(txtdays.Text, DTime) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If
            txtdd.Value = DateAdd(DateInterval.Day, DTime, txtdate.Value)
            txtdd.Focus()
        End If

    End Sub

    Private Sub txtdays_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdays.TextChanged

    End Sub

    ''' <summary>
    ''' Enter walks through the date fields in order: txtdate, txtdays, txtdd, ostart, ocomp, then
    ''' back to txtordersheet.
    ''' </summary>
    Private Sub txtdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdays.Focus()
        End If
    End Sub

    Private Sub txtdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdate.ValueChanged

    End Sub

    ''' <summary>
    ''' Writes "0" as the status before closing the form. loadTemp restores an unfinished order
    ''' sheet only when it reads "1", so closing this way prevents a restore on the next open.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        Dim cstatusfilepath, mystring
        cstatusfilepath = System.Windows.Forms.Application.StartupPath & "\data\tempstatus.exe"
        FileClose(1)
        FileOpen(1, cstatusfilepath, OpenMode.Output)
        mystring = "0"
        ' Write stores the string in quotes, and Input strips them again, so loadTemp reads back
        ' exactly "0".
        Write(1, mystring)
        FileClose(1)

        TORVAVIK.components.FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Opens setupmode modally, only after a Yes answer.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim rr As DialogResult
        rr = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        If rr = DialogResult.Yes Then
            Dim f As New setupmode
            ' ShowDialog blocks until the dialog closes, so the Focus call that follows runs on a
            ' form that is already closed.
            f.ShowDialog()
            f.Focus()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens Mat_req_forPO modally. The order sheet waits until it is closed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New Mat_req_forPO

        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Enter chains the shipping fields: txtvesel, txtpakstctn, cmbsipagncy, cmbcarptlabl, cmbmark,
    ''' cmbrol, cmbtotlabl, then txtquality.
    ''' </summary>
    Private Sub txtvesel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvesel.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpakstctn.Focus()
        End If
    End Sub

    Private Sub txtvesel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvesel.SelectedIndexChanged

    End Sub

    Private Sub txtpakstctn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpakstctn.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbsipagncy.Focus()
        End If

    End Sub

    Private Sub txtpakstctn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpakstctn.SelectedIndexChanged

    End Sub

    Private Sub cmbsipagncy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsipagncy.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbcarptlabl.Focus()
        End If

    End Sub

    Private Sub cmbsipagncy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsipagncy.SelectedIndexChanged

    End Sub

    Private Sub cmbcarptlabl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcarptlabl.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbmark.Focus()
        End If

    End Sub

    Private Sub cmbcarptlabl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcarptlabl.SelectedIndexChanged

    End Sub

    Private Sub cmbmark_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmark.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbrol.Focus()
        End If

    End Sub

    Private Sub cmbmark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmark.SelectedIndexChanged

    End Sub

    Private Sub cmbrol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbrol.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbtotlabl.Focus()
        End If

    End Sub

    Private Sub cmbrol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrol.SelectedIndexChanged

    End Sub

    Private Sub cmbtotlabl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtotlabl.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtquality.Focus()
        End If

    End Sub

    Private Sub cmbtotlabl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtotlabl.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs delet_all first, then hides Panel12, then clears the form with Clear, in that order.
    ''' </summary>
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        delet_all()
        Panel12.Visible = False
        Clear()
    End Sub

    Private Sub txtdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdd.KeyDown

        If e.KeyCode = Keys.Enter Then
            ostart.Focus()
        End If
    End Sub

    Private Sub txtdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdd.ValueChanged

    End Sub

    Private Sub ostart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ostart.KeyDown

        If e.KeyCode = Keys.Enter Then
            ocomp.Focus()
        End If
    End Sub

    Private Sub ostart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ostart.ValueChanged

    End Sub

    Private Sub ocomp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ocomp.KeyDown

        If e.KeyCode = Keys.Enter Then

            txtordersheet.Focus()
        End If
    End Sub

    Private Sub ocomp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ocomp.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter with CheckBox1 ticked opens the detail view for the current order sheet and fills in
    ''' the buyer's card. Without the tick, Enter just moves on to the PO number.
    ''' </summary>
    Private Sub txtordersheet_KeyDown_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtordersheet.KeyDown

        If e.KeyCode = Keys.Enter Then

            If CheckBox1.Checked = True Then
                details()
                dt_visble()
                Button7.Visible = True
                CheckBox1.Visible = True
                Dim sql
                sql = "select * from buyer where bcode=@bcode"
                Dim drr As MySqlDataReader = Nothing
                Try
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(sql, TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
                    drr = cmd.ExecuteReader
                    ' The buyer row is read by column position, using columns 1 through 6 and 8.
                    ' If no buyer matches txtbuyercode, Read returns False and the first GetValue
                    ' throws; the Catch reports that as a message.
                    drr.Read()

                    lblBuyerName.Text = "Buyer Name : " & drr.GetValue(1)

                    ' Chr(13) starts a new label line, and the run of spaces lines the
                    ' continuation up under the text after "Address : ".
                    lblAddress.Text = "Address : " & drr.GetValue(2) & "," & Chr(13) & "              " & drr.GetValue(3) & ", " & drr.GetValue(4) & ", " & Chr(13) & "              " & drr.GetValue(5)

                    lblContact.Text = "Contact : " & drr.GetValue(6) & " (Off), " & drr.GetValue(8) & " (mob)"
                    drr.Close()
                Catch ex As Exception
                    ' Closing the reader on failure frees the shared connection for later
                    ' commands.
                    If drr IsNot Nothing AndAlso Not drr.IsClosed Then
                        drr.Close()
                    End If
                    MsgBox(ex.Message)
                End Try

                list.Focus()
            Else
                txtpono.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' An emptied order sheet number resets OSNO_Bool to False.
    ''' </summary>
    Private Sub txtordersheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordersheet.SelectedIndexChanged
        Try
            If txtordersheet.Text = Nothing Then
                OSNO_Bool = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Enter goes from the buyer design to the size field.
    ''' </summary>
    Private Sub TxtByrdgn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtByrdgn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the buyer design empty copies the internal design from txtdesign into it, so the
    ''' field never stays blank once focus leaves.
    ''' </summary>
    Private Sub TxtByrdgn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtByrdgn.LostFocus
        Try
            If TxtByrdgn.Text = "" Then
                TxtByrdgn.Text = txtdesign.Text
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtByrdgn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtByrdgn.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Works like Enter in txtordersheet_KeyDown_1, but first refuses an empty order sheet number.
    ''' It then ticks CheckBox1 itself, so the detail view opens even if the box was clear. Unlike
    ''' the Enter path, it does not change CheckBox1.Visible.
    ''' </summary>
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        If txtordersheet.Text = "" Then
            MsgBox("Order No are Empty")
            Exit Sub
        End If
        ' Setting Checked here raises CheckBox1_CheckedChanged, which has an empty body.
        CheckBox1.Checked = True
        If CheckBox1.Checked = True Then
            details()
            dt_visble()
            Button7.Visible = True
            Dim sql
            sql = "select * from buyer where bcode=@bcode"
            Dim drr As MySqlDataReader = Nothing
            Try
                Dim cmd As MySqlCommand
                cmd = New MySqlCommand(sql, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
                drr = cmd.ExecuteReader
                drr.Read()
                lblBuyerName.Text = "Buyer Name : " & drr.GetValue(1)
                lblAddress.Text = "Address : " & drr.GetValue(2) & "," & Chr(13) & "              " & drr.GetValue(3) & ", " & drr.GetValue(4) & ", " & Chr(13) & "              " & drr.GetValue(5)
                lblContact.Text = "Contact : " & drr.GetValue(6) & " (Off), " & drr.GetValue(8) & " (mob)"
                drr.Close()
            Catch ex As Exception
                If drr IsNot Nothing AndAlso Not drr.IsClosed Then
                    drr.Close()
                End If
                MsgBox(ex.Message)
            End Try
            list.Focus()
        Else
            txtpono.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Quality and design are both required; colour may be empty. When either is missing, the
    ''' message is shown and focus goes to quality.
    ''' </summary>
    Private Sub Button12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        If cmbPquality.Text = "" Or cmbPdesign.Text = "" Then
            MsgBox("Please Fill quality,Design", MsgBoxStyle.Exclamation, "Define quality, Design")
            cmbPquality.Focus()
        Else
            ' The trimmed quality, colour and design are kept in the form's Aq, Ac and Ad fields
            ' before DesignImage opens.
            Aq = cmbPquality.Text
            Ac = cmbPcolor.Text
            Ad = cmbPdesign.Text
            Aq = Trim(Aq)
            Ac = Trim(Ac)
            Ad = Trim(Ad)
            ' With CheckBox6 ticked, the weight from txtPwaight is written as avgwt to every
            ' sheetdetails row with this order sheet number and design.
            If CheckBox6.Checked = True Then
                Try
                    Dim iUpdateTbl As String = "update sheetdetails set avgwt=@avgwt where osno=@osno and design=@design"
                    Dim cmdUpdateTbl As New MySqlCommand(iUpdateTbl, TORVAVIK.components.con)
                    cmdUpdateTbl.Parameters.AddWithValue("@avgwt", txtPwaight.Text)
                    cmdUpdateTbl.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmdUpdateTbl.Parameters.AddWithValue("@design", cmbPdesign.Text)
                    cmdUpdateTbl.ExecuteNonQuery()
                    MsgBox("Lagat Weight Updated Successfully.", MsgBoxStyle.Information, "Update")
                Catch ex As Exception
                    MsgBox(ex.Message)
                    ' A failed weight update stops here, so DesignImage does not open and the
                    ' panel stays as it is.
                    Exit Sub
                End Try
            End If
            ' ShowDialog blocks until DesignImage closes. Only then is Panel12 hidden, the form
            ' cleared, and Button2 disabled.
            Dim f As New DesignImage
            f.ShowDialog()
            Panel12.Visible = False
            Clear()
            Button2.Enabled = False
        End If
    End Sub


End Class
