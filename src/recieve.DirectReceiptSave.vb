' Saves one received batch of carpets from the form's fields to MySQL over the shared connection
' `con`. It writes one receipt row, then per-piece stock and carpet number rows, adds the batch
' quantity to the order sheet's received total and can update the issue rate. `txtcno` carries the
' running carpet number through the per-piece loop and is left one past the last piece. The
' smaller handlers move between the ID and order sheet panels, copy a bale number into selected
' list rows and react to Enter in the challan box.
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below, such as those for `txtBaleNo`, can
    ''' bind to these controls' events.
    ''' </summary>
    Friend WithEvents txtBaleNo As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents txttno As System.Windows.Forms.TextBox
    Friend WithEvents txtratt As System.Windows.Forms.TextBox
    Friend WithEvents txtqunt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtshape As System.Windows.Forms.ComboBox
    Friend WithEvents txtcolor As System.Windows.Forms.ComboBox
    Friend WithEvents txtdesign As System.Windows.Forms.ComboBox
    Friend WithEvents txtquality As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents txtdd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtremark2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpenolty2 As System.Windows.Forms.TextBox
    Friend WithEvents txtrecwt As System.Windows.Forms.TextBox
    Friend WithEvents txtcod As System.Windows.Forms.ComboBox
    Friend WithEvents txtcno As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents txttds2 As System.Windows.Forms.TextBox
    Friend WithEvents txtsec2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Runs every insert and update in sequence on `con`, with no transaction around them. If a
    ''' later step throws, the rows already written stay in the tables.
    ''' </summary>
    Function saveReccarpt() As Boolean
        Dim cmd As MySqlCommand
        Dim apc As String
        Dim appe As Integer = 0
        ' Assigning Nothing to a Boolean gives False, so this clears `RadioButton1`.
        RadioButton1.Checked = Nothing
        Dim frc As String

        Dim p As String = ""

        Dim penc As String = txtpenolty2.Text
        Dim tqun As String
        Dim recqnty As Integer
        Dim remc As String = txtremark2.Text
        Dim gnc As String
        Dim recwt As String = txtrecwt.Text

        p = ""
        Dim gen As String = ""

        ' The first checked button wins, in the order 4, 3, 5, 6. If none of these is checked, the
        ' unit code is "P".
        If RadioButton4.Checked = True Then
            gen = "M"
        ElseIf RadioButton3.Checked = True Then
            gen = "F"
        ElseIf RadioButton5.Checked = True Then
            gen = "Y"
        ElseIf RadioButton6.Checked = True Then
            gen = "I"
        Else : gen = "P"
        End If


        p = gen
        ' Blank fields are replaced by fixed defaults, so the insert never binds an empty penalty,
        ' remark or weight.
        If Trim(penc) = "" Then
            penc = "0.00"
        End If
        If Trim(remc) = "" Then
            remc = "-"
        End If
        If Trim(recwt) = "" Then
            recwt = "0.000"
        End If
        Try
            ' Computes the last carpet number in the batch. For quantity 5 and first number 101,
            ' it gives 5 + 101 - 1 = 105.
            frc = (CDbl(txtqunt2.Text) * 1 + CDbl(txtcno.Text)) - 1
        Catch ex As Exception
            ' The carpet number is asked for only once. If the retry still fails to convert, the
            ' exception leaves the method.
            txtcno.Text = InputBox("Please Enter Carpet No.")
            frc = (CDbl(txtqunt2.Text) * 1 + CDbl(txtcno.Text)) - 1
        End Try

        ' With code "AB", `frc` becomes "AB 105" and `gnc` becomes "AB 101". With no code, they
        ' stay "105" and "101".
        If txtcod.Text <> "" Then
            frc = txtcod.Text & " " & frc
            gnc = txtcod.Text & " " & txtcno.Text
        Else
            frc = txtcod.Text & "" & frc
            gnc = txtcod.Text & "" & txtcno.Text

        End If


        ' The values are positional, so this list must match the column order of the `recieved`
        ' table.
        apc = "insert into recieved values(@id, @osno, @slipno, @cnos, @tno, @dd, @chno, @qnty, @penalty, @remark, @recwt, @size, @date, @gen, @tds, @sec)"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(apc, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        ' Stores the batch range as first-last, for example "AB 101-AB 105".
        cmd.Parameters.AddWithValue("@cnos", gnc & "-" & frc)
        cmd.Parameters.AddWithValue("@tno", txttno.Text)
        cmd.Parameters.AddWithValue("@dd", txtdd.Text)
        cmd.Parameters.AddWithValue("@chno", txtChallanNo.Text)
        cmd.Parameters.AddWithValue("@qnty", txtqunt2.Text)
        cmd.Parameters.AddWithValue("@penalty", penc)
        cmd.Parameters.AddWithValue("@remark", remc)
        cmd.Parameters.AddWithValue("@recwt", recwt)
        cmd.Parameters.AddWithValue("@size", cmbsize.Text)
        cmd.Parameters.AddWithValue("@date", dtpDate.Text)
        cmd.Parameters.AddWithValue("@gen", p)
        cmd.Parameters.AddWithValue("@tds", txttds2.Text)
        cmd.Parameters.AddWithValue("@sec", txtsec2.Text)
        cmd.ExecuteNonQuery()

        ' Runs once per piece, converting the quantity text implicitly. A quantity of 0 writes no
        ' stock or carpet number rows.
        For i = 0 To txtqunt2.Text - 1
            appe = appe + 1

            ' Every piece is stored with status "No".
            tqun = "No"
            tqun = "No"


            ' Rebuilt for each piece from the current `txtcno`. Unlike the range above, it always
            ' puts a space after the code, giving " 101" when the code is blank.
            gnc = txtcod.Text & " " & txtcno.Text
            ' A failed stock insert goes on to the caller's error message, as a failed receipt or
            ' carpet number insert does, and the receipt is not reported saved.
            Try
                ' `CheckBox8` selects the literal flag: '0' when checked and '1' otherwise. The
                ' same rule applies to `finishingstock` below.
                If CheckBox8.Checked = True Then
                    apc = "insert into rawstock values(@osno, @cno, @qlty, @design, @size, @color, @shape, '0', @gen, @status, @remark, @date, @tno)"
                Else
                    apc = "insert into rawstock values(@osno, @cno, @qlty, @design, @size, @color, @shape, '1', @gen, @status, @remark, @date, @tno)"
                End If

                cmd = New MySql.Data.MySqlClient.MySqlCommand(apc, con)
                AddStockParameters(cmd, gnc, p, tqun, remc)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try
            Try
                If CheckBox8.Checked = True Then
                    apc = "insert into finishingstock values(@osno, @cno, @qlty, @design, @size, @color, @shape, '0', @gen, @status, @remark, @date, @tno)"
                Else
                    apc = "insert into finishingstock values(@osno, @cno, @qlty, @design, @size, @color, @shape, '1', @gen, @status, @remark, @date, @tno)"
                End If

                cmd = New MySql.Data.MySqlClient.MySqlCommand(apc, con)
                AddStockParameters(cmd, gnc, p, tqun, remc)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try
            ' A `finishedstock` row is written only when `CheckBox8` is checked, and it always
            ' carries the flag '1'.
            If CheckBox8.Checked = True Then
                Try
                    apc = "insert into finishedstock values(@osno, @cno, @qlty, @design, @size, @color, @shape, '1', @gen, @status, @remark, @date, @tno)"
                    cmd = New MySql.Data.MySqlClient.MySqlCommand(apc, con)
                    AddStockParameters(cmd, gnc, p, tqun, remc)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End If

            Try
                ' Normalises the number through Double, so "0101" becomes "101". If it is not
                ' numeric, the user is prompted, and the entered text is used as it stands.
                txtcno.Text = (CDbl(txtcno.Text) * 1) + 0
            Catch ex As Exception
                txtcno.Text = InputBox("Please Enter Carpet No")
            End Try

            ' One `carpetno` row is written per piece, using the normalised number.
            Dim cpql = "insert into carpetno values(@cno)"
            Dim cpcmd As MySqlCommand = New MySqlCommand(cpql, con)
            cpcmd.Parameters.AddWithValue("@cno", txtcno.Text)
            cpcmd.ExecuteNonQuery()


            ' Relies on implicit numeric conversion of the text. After five pieces starting at
            ' 101, the box holds 106.
            txtcno.Text = txtcno.Text + 1

        Next



        ' A read-modify-write of the received total for this order sheet and row number.
        apc = "select recqnty from sheetdetails where osno=@osno and tno=@tno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(apc, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@tno", txttno.Text)
        Dim read As MySqlDataReader = cmd.ExecuteReader
        Try
            read.Read()

            recqnty = read.GetValue(0)
        Finally
            ' The reader is closed even if reading throws, so the update that follows can run on
            ' the same connection.
            read.Close()
        End Try
        ' For example, a stored total of 10 plus a batch of 5 writes back 15.
        recqnty = recqnty + txtqunt2.Text
        apc = "update sheetdetails set recqnty=@recqnty where osno=@osno and tno=@tno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(apc, con)
        cmd.Parameters.AddWithValue("@recqnty", recqnty.ToString())
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@tno", txttno.Text)
        cmd.ExecuteNonQuery()

        ' Rate and commission are the ones entered for this receipt.
        If CheckBox5.Checked = True Then
            Dim rate As Decimal = 0
            Dim co As Decimal = 0
            Dim osn As String = ""
            Dim quality As String = ""
            Dim design As String = ""
            Dim isuquery As String
            ' `CDec` throws on non-numeric rate or commission text, which leaves the method after
            ' all the earlier writes are done.
            rate = CDec(txtratt.Text)
            co = CDec(txtcomitn.Text)
            osn = txtOrderSheet.Text
            quality = txtquality.Text
            design = txtdesign.Text

            ' Only rows matching all five keys (order sheet, id, slip, quality and design) get the
            ' new rate and commission.
            isuquery = "update isumasterrate set weavingrate = @rate, comission = @comission where osno=@osno and id=@id and slipno=@slipno and qlty=@qlty and design=@design"
            Dim isucommand = New MySqlCommand(isuquery, con)
            isucommand.Parameters.AddWithValue("@rate", rate)
            isucommand.Parameters.AddWithValue("@comission", co)
            isucommand.Parameters.AddWithValue("@osno", osn)
            isucommand.Parameters.AddWithValue("@id", txtId.Text)
            isucommand.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            isucommand.Parameters.AddWithValue("@qlty", quality)
            isucommand.Parameters.AddWithValue("@design", design)
            isucommand.ExecuteNonQuery()
        End If

        ' Reached only if no step has thrown. The weight, rate and penalty boxes are reset for the
        ' next receipt.
        MsgBox("Rec.Data saved successfully.", MsgBoxStyle.Information, "Saved")
        txtrecwt.Text = "0"
        txtratt.Text = "0"
        txtpenolty2.Text = "0"

    End Function

    ''' <summary>
    ''' Binds the parameters shared by the rawstock, finishingstock and finishedstock inserts, so
    ''' all three tables get the same values per piece. Only the carpet number, unit, status and
    ''' remark vary per call.
    ''' </summary>
    Private Sub AddStockParameters(ByVal command As MySqlCommand, ByVal carpetNo As String, ByVal unit As String, ByVal status As String, ByVal remark As String)
        ' These names must match the placeholders in each stock insert. The date is the picker's
        ' displayed text.
        command.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        command.Parameters.AddWithValue("@cno", carpetNo)
        command.Parameters.AddWithValue("@qlty", txtquality.Text)
        command.Parameters.AddWithValue("@design", txtdesign.Text)
        command.Parameters.AddWithValue("@size", cmbsize.Text)
        command.Parameters.AddWithValue("@color", txtcolor.Text)
        command.Parameters.AddWithValue("@shape", txtshape.Text)
        command.Parameters.AddWithValue("@gen", unit)
        command.Parameters.AddWithValue("@status", status)
        command.Parameters.AddWithValue("@remark", remark)
        command.Parameters.AddWithValue("@date", dtpDate.Text)
        command.Parameters.AddWithValue("@tno", txttno.Text)
    End Sub

    ''' <summary>
    ''' Hides and disables the ID panel, loads the order sheets, then shows their panel.
    ''' </summary>
    Private Sub listID_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listID.DoubleClick
        panelID.Visible = False
        panelID.Enabled = False
        loadOrdersheet()
        panelOrdersheet.Visible = True
    End Sub

    Private Sub listOrdersheet_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only hides the order sheet panel.
        panelOrdersheet.Visible = False
    End Sub

    Private Sub txtBaleNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaleNo.TextChanged

        Try
            ' Uses the class-level `indexes` and `i`. Every selected row's second column takes the
            ' bale text, and any error is silently ignored.
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).SubItems(1).Text = txtBaleNo.Text
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtBaleNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBaleNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Exit Sub
        End If
    End Sub

    Private Sub txtChallanNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChallanNo.KeyDown
        ' Only Enter calls `show_chnodata`; every other key does nothing.
        If e.KeyCode = Keys.Enter Then
            show_chnodata()
        End If
    End Sub
End Class
