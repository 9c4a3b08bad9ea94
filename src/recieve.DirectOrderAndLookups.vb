' Saves a direct weaving order from this form and fills the form's lookup lists. btnsav_Click
' checks the required fields and asks for confirmation. It then calls SaveDataorder, saveReccarpt
' and savQDSCS in that order, all on the shared connection con, which loadAll closes and reopens.
' SaveDataorder creates or extends an order sheet, then records the issue to a weaver and adds the
' quantity to the issued totals. The quantity box links these steps: leaving it extends the end
' bale, and saving adds its value to each running total.
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits Form

    ''' <summary>
    ''' Runs in two phases: first the order sheet, its detail row and its options row; then the
    ''' issue order with its rate rows and issued totals. A failed order sheet insert jumps to
    ''' saveend and skips both later parts. The return value is never assigned, and btnsav_Click
    ''' ignores it.
    ''' </summary>
    Function SaveDataorder() As Boolean
        Dim prcss = "Weaving"
        Dim unit As String = ""
        ' The first checked radio button sets the unit letter, e.g. RadioButton5 gives "Y". When
        ' none of the four is checked, the unit is "P".
        If RadioButton4.Checked = True Then
            unit = "M"
        ElseIf RadioButton3.Checked = True Then

            unit = "F"
        ElseIf RadioButton5.Checked = True Then

            unit = "Y"
        ElseIf RadioButton6.Checked = True Then

            unit = "I"

        Else

            unit = "P"
        End If

        Dim a As MySqlCommand
        Dim b, c, tot As Integer
        Dim cmd3 As String
        Dim totql As Double
        Dim reader As MySqlDataReader
        Dim c1 As Integer
        Dim c2 As Integer
        Dim vle As Integer
        Dim dataind As String
        c1 = 0
        c = 0
        c2 = 0
        ' These conversions run outside any Try. A blank or non-numeric quantity, start bale or
        ' end bale throws out of this method before anything is saved, and btnsav_Click's
        ' Catch then also skips saveReccarpt and savQDSCS.
        c2 = CInt(txtqunt2.Text)
        c1 = CInt(strtbal.Text)

        c = CInt(endbal.Text)
        ' Set once an order sheet row is read; below, it decides whether a new ordersheet row is
        ' inserted.
        dataind = False
        Dim st As String = "select distinct(totqnty) from ordersheet where osno=@osno"
        a = New MySqlCommand(st, con)
        a.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        reader = a.ExecuteReader()

        Try
            While reader.Read()
                ' If the query returns several distinct totals, the last one read is kept.
                totql = reader.GetString(0)
                dataind = True
            End While
            reader.Close()

            Dim tdq As Double
            ' Adds this quantity to the stored total, e.g. 40 + 10 = 50. When no row was found,
            ' totql stays 0 and the update matches no row, so the insert below holds the quantity
            ' instead.
            tdq = totql * 1 + CDbl(txtqunt2.Text)
            cmd3 = "update ordersheet set totqnty='" & tdq & "' where osno=@osno"

            Dim cmdl As New MySqlCommand(cmd3, con)
            cmdl.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmdl.ExecuteNonQuery()

        Catch ex As Exception
            ' A failure while reading or updating ends up here. dataind keeps its current value,
            ' so a failure before any row is read leads to the insert path.
            reader.Close()
        End Try


        If dataind = False Then
            Try

                ' Values are positional and must follow the ordersheet column order. The quantity
                ' starts the total, and the bale range comes from the start and end bale boxes.
                Dim cmd As New MySqlCommand("insert into ordersheet values(@osno,@odate,@bcode," & c2 & ",0,'" & unit & "',0,'" & c1 & "','" & c & "',@dd,@ostart,@ocomp,0)", con)
                cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd.Parameters.AddWithValue("@odate", txtdate.Text)
                cmd.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
                cmd.Parameters.AddWithValue("@dd", txtdd.Text)
                cmd.Parameters.AddWithValue("@ostart", ostart.Text)
                cmd.Parameters.AddWithValue("@ocomp", ocomp.Text)
                cmd.ExecuteNonQuery()


            Catch ex As Exception
                MsgBox("An Unknown Error Occuerd While Trying To Save Order Sheet Data!", MsgBoxStyle.Critical, "Error")
                ' Jumps past the detail, options and issue steps. btnsav_Click then continues with
                ' saveReccarpt and savQDSCS.
                GoTo saveend
            End Try
        End If
        Try
            vle = 0
            ' Only MySqlException is caught below, so a weight that is not numeric leaves this
            ' method and skips the issue phase and both later saves.
            Dim weight = CDec(txtweight.Text)

            Dim cmd1 As New MySqlCommand("insert into sheetdetails values(@osno,@size,@design,@shape,@color,@qnty,@remarks,0,@tno,'" & c1 & "','" & c & "','0'," & weight & ",0,@quality, @rate)", con)
            cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd1.Parameters.AddWithValue("@size", cmbsize.Text)
            cmd1.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd1.Parameters.AddWithValue("@shape", txtshape.Text)
            cmd1.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd1.Parameters.AddWithValue("@qnty", txtqunt2.Text)
            cmd1.Parameters.AddWithValue("@remarks", txtRemarks.Text)
            cmd1.Parameters.AddWithValue("@tno", txttno.Text)
            cmd1.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd1.Parameters.AddWithValue("@rate", txtratt.Text)
            cmd1.ExecuteNonQuery()

            ' vle is 0 here, so every options row is written with sequence 1.
            Dim cmd5 As New MySqlCommand("insert into orderoptions values(@osno,'" & (vle + 1) & "',@warp,@weft,@pht,@grswt,@prodmangr,@dispno)", con)
            cmd5.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd5.Parameters.AddWithValue("@warp", txtWarp.Text)
            cmd5.Parameters.AddWithValue("@weft", txtWeft.Text)
            cmd5.Parameters.AddWithValue("@pht", txtpht.Text)
            cmd5.Parameters.AddWithValue("@grswt", txtgrswt.Text)
            cmd5.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
            cmd5.Parameters.AddWithValue("@dispno", cmbdispno.Text)
            cmd5.ExecuteNonQuery()

            MsgBox(" Save Order Sheet Succssesfully!", MsgBoxStyle.Information)
        Catch ex As MySqlException

            ' After this message the issue phase below still runs, even though the detail row may
            ' not have been written.
            MsgBox("Error While Saving Order Sheet Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
        End Try

        tot = 0

        ' The same boxes are read again, so b equals c1 and c equals the end bale used above.
        tot = CInt(txtqunt2.Text)
        b = CInt(strtbal.Text)
        c = CInt(endbal.Text)

        Try

            ' Positional values; the issue row carries the quantity, unit, bale range and the
            ' process name "Weaving".
            Dim cmd4 As New MySqlCommand("insert into issueorder values(@id, @osno,@idate, '" & tot & "',@tno,@slip,'" & unit & "','" & b & "','" & c & "',@dd,@size,@asize,'" & prcss & "',0,0)", con)
            cmd4.Parameters.AddWithValue("@id", txtId.Text)
            cmd4.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd4.Parameters.AddWithValue("@idate", dtpDate.Text)
            cmd4.Parameters.AddWithValue("@tno", txttno.Text)
            cmd4.Parameters.AddWithValue("@slip", txtSlipNo.Text)
            cmd4.Parameters.AddWithValue("@dd", txtdd.Text)
            cmd4.Parameters.AddWithValue("@size", cmbsize.Text)
            cmd4.Parameters.AddWithValue("@asize", TextBox2.Text)
            cmd4.ExecuteNonQuery()

            ' The details and rate rows repeat the slip's quality, design, rate and commission,
            ' keyed by weaver id, order sheet and slip.
            Dim cmd10 = "insert into isudetails values(@id, @osno,@slip, @quality,@design,@color,@tno,@rate,@comitn)"
            Dim cmd7 = New MySqlCommand(cmd10, con)
            cmd7.Parameters.AddWithValue("@id", txtId.Text)
            cmd7.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd7.Parameters.AddWithValue("@slip", txtSlipNo.Text)
            cmd7.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd7.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd7.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd7.Parameters.AddWithValue("@tno", txttno.Text)
            cmd7.Parameters.AddWithValue("@rate", txtratt.Text)
            cmd7.Parameters.AddWithValue("@comitn", txtcomitn.Text)
            cmd7.ExecuteNonQuery()

            Dim cmd9 = "insert into isumasterrate values(@id, @osno,@slip, @rate, 0 , @comitn,@quality,@design,@size)"
            Dim cmd8 = New MySqlCommand(cmd9, con)
            cmd8.Parameters.AddWithValue("@id", txtId.Text)
            cmd8.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd8.Parameters.AddWithValue("@slip", txtSlipNo.Text)
            cmd8.Parameters.AddWithValue("@rate", txtratt.Text)
            cmd8.Parameters.AddWithValue("@comitn", txtcomitn.Text)
            cmd8.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd8.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd8.Parameters.AddWithValue("@size", cmbsize.Text)
            cmd8.ExecuteNonQuery()
            ' Matches on the order sheet and tno that the sheetdetails insert above just used, so
            ' a row is found unless that insert failed.
            Dim disq = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno= @tno"

            Dim cmd6 = New MySqlCommand(disq, con)
            cmd6.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd6.Parameters.AddWithValue("@tno", txttno.Text)

            Dim cot As Integer
            Dim sbale As String
            Dim mxbal As Integer
            Dim re As MySqlDataReader = Nothing


            Try
                re = cmd6.ExecuteReader()
                ' If no row matches, Read returns False and GetValue throws, and the issue save
                ' stops with an error before the update below.
                re.Read()
                cot = CInt(re.GetValue(0))
                mxbal = CInt(re.GetValue(4))
                ' Adds this issue to the quantity already issued for this tno, e.g. 20 + 5 = 25.
                cot = cot * 1 + tot
                sbale = re.GetString(2)
                re.Close()

            Catch e As Exception
                Throw
            Finally

                ' Closing in Finally frees the connection even when a read fails.
                re.Close()

            End Try

            ' Writes the new total to every sheetdetails row with this order sheet and tno.
            disq = "update sheetdetails set isueqnty=" & cot & " where osno=@osno and tno= @tno"
            Dim ccmd = New MySqlCommand(disq, con)
            ccmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            ccmd.Parameters.AddWithValue("@tno", txttno.Text)
            ccmd.ExecuteNonQuery()


            ' ---- update ordersheet table issued quantity


            disq = "select issueqnty from ordersheet where osno=@osno"

            Dim cmd11 = New MySqlCommand(disq, con)
            cmd11.Parameters.AddWithValue("@osno", txtOrderSheet.Text)

            Dim cot1 As Integer

            Dim re1 As MySqlDataReader = cmd11.ExecuteReader()


            Try
                re1.Read()
                cot1 = CInt(re1.GetValue(0))

                ' This follows the same rule for the sheet total, e.g. 30 + 5 = 35. If the read
                ' throws, the issue save stops with an error before the update.
                cot1 = cot1 + tot

                re1.Close()

            Catch e As Exception
                Throw
            Finally
                re1.Close()

            End Try

            disq = "update ordersheet set issueqnty=" & cot1 & " where osno=@osno"
            Dim ccmd1 = New MySqlCommand(disq, con)
            ccmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            ccmd1.ExecuteNonQuery()
            '----------- end update ordersheet tbale

            MsgBox(" Save Issue Order Succssesfully!", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any failure in the issue phase ends up here. The inserts and updates that already
            ' ran are not undone, because no transaction wraps them.
            MsgBox("Error While Saving Issue Order Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
        End Try

        txtquality.Focus()
        ' Both calls run in order, so focus ends on the slip number box.
        txtSlipNo.Focus()
saveend:

    End Function


    ''' <summary>
    ''' Adds each entered quality, design, size, colour and shape to its lookup table. Each insert
    ''' has its own Try with an empty Catch, so one that the table rejects is dropped silently and
    ''' the next still runs. There is no return value, and btnsav_Click ignores the result.
    ''' </summary>
    Function savQDSCS() As Boolean
        Try
            Dim cmd5 = New MySqlCommand("insert into quality values(@value)", con)
            cmd5.Parameters.AddWithValue("@value", txtquality.Text)

            cmd5.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim cmd5 = New MySqlCommand("insert into design values(@value)", con)
            cmd5.Parameters.AddWithValue("@value", txtdesign.Text)

            cmd5.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim cmd5 = New MySqlCommand("insert into siz values(@value)", con)
            cmd5.Parameters.AddWithValue("@value", cmbsize.Text)

            cmd5.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim cmd5 = New MySqlCommand("insert into color values(@value)", con)
            cmd5.Parameters.AddWithValue("@value", txtcolor.Text)

            cmd5.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim cmd5 = New MySqlCommand("insert into shape values(@value)", con)
            cmd5.Parameters.AddWithValue("@value", txtshape.Text)

            cmd5.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Checks the fields, asks for confirmation and then runs the three save steps. The outer Catch
    ''' shows the message of any exception that escapes them.
    ''' </summary>
    Private Sub btnsav_Click(sender As Object, e As EventArgs) Handles btnsav.Click
        Try

            ' Fields are checked in this order, and only the first empty one is reported and
            ' focused. A value made only of spaces passes the check.
            If TextBox2.Text = "" Then
                MsgBox("Please Enter Acctual Size Field .", MsgBoxStyle.Exclamation, "Required")
                TextBox2.Focus()
            ElseIf txtquality.Text = "" Then

                MsgBox("Please Enter Quality Field .", MsgBoxStyle.Exclamation, "Required")
                txtquality.Focus()
            ElseIf txtdesign.Text = "" Then
                MsgBox("Please Enter Design Field .", MsgBoxStyle.Exclamation, "Required")
                txtdesign.Focus()
            ElseIf txtcolor.Text = "" Then
                MsgBox("Please Enter Colour Field .", MsgBoxStyle.Exclamation, "Required")

                txtcolor.Focus()
            ElseIf cmbsize.Text = "" Then
                MsgBox("Please Enter Size Field .", MsgBoxStyle.Exclamation, "Required")
                cmbsize.Focus()
            ElseIf txtqunt2.Text = "" Then
                MsgBox("Please Enter Quantity Field .", MsgBoxStyle.Exclamation, "Required")
                txtqunt2.Focus()
            ElseIf txtId.Text = "" Then
                MsgBox("Please Enter Issue to Weaver .", MsgBoxStyle.Exclamation, "Required")
                txtId.Focus()
            ElseIf txtSlipNo.Text = "" Then
                MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Required")
                txtSlipNo.Focus()
            ElseIf txtOrderSheet.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", MsgBoxStyle.Exclamation, "Required")
                txtOrderSheet.Focus()
            ElseIf txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", MsgBoxStyle.Exclamation, "Required")
                txtbuyercode.Focus()
            ElseIf txtChallanNo.Text = "" Then
                MsgBox("Please Enter challan no.", MsgBoxStyle.Exclamation, "Challan No.")
                txtChallanNo.Focus()
            ElseIf txtcno.Text = "" Then
                MsgBox("Please Enter Carpet No.", MsgBoxStyle.Exclamation, "Carpet No.")
                txtcno.Focus()
            Else

                Dim pmsg As DialogResult = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
                If pmsg = Windows.Forms.DialogResult.Yes Then
                    ' The order is sheet and issue order, then receipt, then lookup values. An
                    ' exception escaping one of these skips the ones after it and shows a message.
                    SaveDataorder()
                    saveReccarpt()
                    savQDSCS()


                    ' The quantity is cleared only when all three saves return. If an exception
                    ' escapes, it stays in the box for a retry.
                    txtqunt2.Text = ""
                End If


            End If
        Catch ex As Exception
            MsgBox("Error While Saving Data!" & vbCr & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try


    End Sub

    Private Sub txtqunt2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqunt2.KeyDown


        ' Enter moves on to the rate box.
        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()
        End If


    End Sub

    Private Sub txtqunt2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtqunt2.KeyPress
        ' Only letters are blocked. Digits, spaces, punctuation and symbols still get through, so
        ' the later CInt and CDbl conversions can fail.
        If (Char.IsLetter(e.KeyChar)) Then
            e.Handled = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' cretBaleNo and cmplt_tno run first; the end bale is then extended from whatever value they
    ''' leave.
    ''' </summary>
    Private Sub txtqunt2_LostFocus(sender As Object, e As EventArgs) Handles txtqunt2.LostFocus
        cretBaleNo()

        cmplt_tno()

        Try
            ' Adds the quantity to the end bale, e.g. 10 + 5 = 15. A blank or non-numeric value
            ' throws here, the error is swallowed, and endbal keeps its value.
            endbal.Text = CDbl(endbal.Text) * 1 + CDbl(txtqunt2.Text)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Fills the buyer, quality, design, size, colour, shape and order sheet lists, each from its
    ''' own query. Every reader is closed in Finally before the next one opens, because a connection
    ''' with an open MySqlDataReader cannot run another command. Items are appended without
    ''' clearing, so each call adds to what the lists already hold.
    ''' </summary>
    Function loadAll() As Boolean

        Dim dr As MySqlDataReader
        Dim cmd As New MySqlCommand("select distinct(bcode) from buyer", con)
        Try
            ' Closing and then opening leaves con open whatever its earlier state. Errors are
            ' ignored, so a failed open shows up at ExecuteReader below, which is outside any Try.
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        dr = cmd.ExecuteReader()
        Try
            While dr.Read()
                ' Each value goes both into the dropdown items and into the autocomplete source.
                txtbuyercode.Items.Add(dr.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try




        Dim st As String = "select distinct(quality) from quality order by quality "
        cmd = New MySqlCommand(st, con)
        dr = cmd.ExecuteReader()

        Try
            While dr.Read()

                txtquality.Items.Add(dr.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(dr.GetString(0))


                ' The quality list also fills txtqlity, and the design list below also fills
                ' txtdesgn.
                txtqlity.Items.Add(dr.GetString(0))
                txtqlity.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try

        st = "select distinct(design) from design order by design "
        cmd = New MySqlCommand(st, con)
        dr = cmd.ExecuteReader()
        Try
            While dr.Read()

                txtdesign.Items.Add(dr.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(dr.GetString(0))

                txtdesgn.Items.Add(dr.GetString(0))
                txtdesgn.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try

        st = "select distinct(siz) from siz order by siz "
        cmd = New MySqlCommand(st, con)
        dr = cmd.ExecuteReader()
        Try
            While dr.Read()
                cmbsize.Items.Add(dr.GetString(0))
                cmbsize.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try
        st = "select distinct(color) from color order by color "
        cmd = New MySqlCommand(st, con)
        dr = cmd.ExecuteReader()
        Try
            ' This loop has no Close inside the Try, so the Finally block alone closes the reader
            ' before the shape query runs.
            While dr.Read()
                txtcolor.Items.Add(dr.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While

        Catch ex As Exception
        Finally
            dr.Close()
        End Try
        st = "select distinct(shape) from shape order by shape "
        cmd = New MySqlCommand(st, con)
        dr = cmd.ExecuteReader()
        Try
            While dr.Read()
                txtshape.Items.Add(dr.GetString(0))
                txtshape.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try

        st = "select distinct(osno) from ordersheet order by osno "
        cmd = New MySqlCommand(st, con)
        dr = cmd.ExecuteReader()
        Try
            While dr.Read()
                txtOrderSheet.Items.Add(dr.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try

    End Function


    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' Hiding the panel also unchecks CheckBox9, so the two stay in step.
        Pnlissuorder.Visible = False
        CheckBox9.Checked = False
    End Sub

    Private Sub txtbuyercode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbuyercode.KeyDown
        ' Enter moves on to txtono.
        If e.KeyCode = Keys.Enter Then

            txtono.Focus()

        End If
    End Sub

    Private Sub txtbuyercode_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub cmbprodmangr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbprodmangr.KeyDown
        ' Enter moves on to the quality box.
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub
End Class
