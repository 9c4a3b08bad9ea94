' Saves a weaving issue order entered on this form, creating or topping up its order sheet along
' the way. Enter keys move focus through the fields in a fixed sequence, and btnsav_Click checks
' the required boxes, asks for confirmation and then calls SaveDataorder. SaveDataorder adds the
' quantity to an existing order sheet's total or inserts a new sheet. It then writes the sheet
' detail and options rows and the three issue rows, raises the issued totals on sheetdetails and
' ordersheet, and finally calls savQDSCS to record the lookup values. Every command runs on the
' shared connection con, and each data reader is closed before the next command is sent on it.
' Setid finds the weaver for a slip number, and the check-box and radio handlers reload order data
' and swap the metre and yard unit buttons.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Imports System.Text
Imports excel = Microsoft.Office.Interop.Excel
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Enter handlers form one entry chain: order date, delivery date, start, completion, buyer
    ''' code, production manager, then quality.
    ''' </summary>
    Private Sub txtdate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdate.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtdd.Focus()
        End If
    End Sub

    Private Sub txtdate_ValueChanged(sender As Object, e As EventArgs) Handles txtdate.ValueChanged

    End Sub

    Private Sub txtdd_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdd.KeyDown
        If e.KeyCode = Keys.Enter Then

            ostart.Focus()
        End If
    End Sub

    Private Sub txtdd_ValueChanged(sender As Object, e As EventArgs) Handles txtdd.ValueChanged

    End Sub

    Private Sub ostart_KeyDown(sender As Object, e As KeyEventArgs) Handles ostart.KeyDown
        If e.KeyCode = Keys.Enter Then

            ocomp.Focus()
        End If
    End Sub

    Private Sub ostart_ValueChanged(sender As Object, e As EventArgs) Handles ostart.ValueChanged

    End Sub

    Private Sub ocomp_KeyDown(sender As Object, e As KeyEventArgs) Handles ocomp.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtbuyercode.Focus()
        End If
    End Sub

    Private Sub ocomp_ValueChanged(sender As Object, e As EventArgs) Handles ocomp.ValueChanged

    End Sub

    Private Sub txtbuyercode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbuyercode.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbprodmangr.Focus()
        End If
    End Sub

    Private Sub txtbuyercode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtbuyercode.SelectedIndexChanged


    End Sub

    Private Sub cmbprodmangr_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbprodmangr.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtquality.Focus()
        End If
    End Sub

    Private Sub cmbprodmangr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbprodmangr.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Runs the whole save in order: order sheet, sheet detail and options, issue rows, issued
    ''' totals, then lookup values. The result is never assigned, so it returns False on every path.
    ''' Exceptions other than the caught ones reach btnsav_Click.
    ''' </summary>
    Public Function SaveDataorder() As Boolean
        Dim stbal As Integer = 0
        Dim enbal As Integer = 0
        Dim totalQuery, unit, oiss As String
        Dim qntt As Integer


        ' The unit letter comes from the first checked button in the order RadioButton1, 2, 5, 4.
        ' For example, only RadioButton5 checked gives "Y", and none of them checked gives "P".
        If RadioButton1.Checked = True Then
            unit = "M"
        ElseIf RadioButton2.Checked = True Then

            unit = "F"
        ElseIf RadioButton5.Checked = True Then

            unit = "Y"
        ElseIf RadioButton4.Checked = True Then

            unit = "I"
        Else
            unit = "P"

        End If
        qntt = 0
        ' Implicit String-to-Integer conversion. A blank or non-numeric quantity, start bale,
        ' end bale or weight throws here, before any database write.
        qntt = txtqunt.Text
        stbal = strtbal.Text
        enbal = endbal.Text
        Dim weight As Decimal = CDec(txtweight.Text)
        Dim odd As Double
        ' oiss is a String, so this stores "False". The CBool below turns the text back into a
        ' Boolean.
        oiss = False
        ' Finds out whether this order sheet number already exists and reads its stored total
        ' quantity.
        totalQuery = "select distinct(totqnty) from ordersheet where osno=@osno"
        Dim cmdd As MySqlCommand = New MySqlCommand(totalQuery, con)
        cmdd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        ' The reader is opened outside the Try, so a failing query goes straight up to
        ' btnsav_Click.
        Dim dr As MySqlDataReader = cmdd.ExecuteReader
        Try
            While (dr.Read())
                ' Keeps the last value read. A found row also sets oiss, which decides below
                ' whether a new order sheet is inserted.
                odd = CDbl(dr.GetString(0))
                oiss = True
            End While
            dr.Close()
            ' For example, a stored total of 20 plus a quantity of 5 writes "25". When no row was
            ' found, odd is 0 and the update matches no row.
            Dim tQntt As Double = odd * 1 + CDbl(txtqunt.Text)
            Dim ddd As String = "update ordersheet set totqnty=@totqnty where osno=@osno"
            Dim cd As MySqlCommand = New MySqlCommand(ddd, con)
            cd.Parameters.AddWithValue("@totqnty", CStr(tQntt))
            cd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cd.ExecuteNonQuery()

        Catch ex As Exception

            ' Any failure in the read loop or the total update lands here. oiss then shows whether
            ' a row had already been read, and that decides whether an insert follows.
            dr.Close()
        End Try
        If Not CBool(oiss) Then
            Try

                ' The values are positional, so their order must match the table's column order.
                ' The literal zeros fill the remaining columns.
                Dim df As String = "insert into ordersheet values(@osno,@odate,@buyer,@qnty,0,@unit,0,@strtbale,@endbale,@ddate,@ostart,@ocomp,0)"
                Dim cd As MySqlCommand = New MySqlCommand(df, con)
                cd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cd.Parameters.AddWithValue("@odate", txtdate.Text)
                cd.Parameters.AddWithValue("@buyer", txtbuyercode.Text)
                cd.Parameters.AddWithValue("@qnty", qntt)
                cd.Parameters.AddWithValue("@unit", unit)
                cd.Parameters.AddWithValue("@strtbale", CStr(stbal))
                cd.Parameters.AddWithValue("@endbale", CStr(enbal))
                cd.Parameters.AddWithValue("@ddate", txtdd.Text)
                cd.Parameters.AddWithValue("@ostart", ostart.Text)
                cd.Parameters.AddWithValue("@ocomp", ocomp.Text)
                cd.ExecuteNonQuery()

            Catch ex As Exception


                ' Leaving here means no detail, options or issue rows are written for this save.
                MsgBox("An Unknown Error Occuerd While Trying To Save Order Sheet Data!", vbCritical, "Error")
                Exit Function
            End Try
        End If
        ' The detail and options rows are written for every save, whether the order sheet was new
        ' or existing. Only MySqlException is caught here.
        Try
            ' aq is never changed, so the option number is always "1".
            Dim aq As Integer = 0
            Dim sheetQuery As String = "insert into sheetdetails values(@osno,@size,@design,@shape,@color,@qnty,@remarks,0,@tno,@strtbale,@endbale,'0',@weight,0,@quality,@rate)"
            Dim sheetCmd As MySqlCommand = New MySqlCommand(sheetQuery, con)
            sheetCmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            sheetCmd.Parameters.AddWithValue("@size", txtsize.Text)
            sheetCmd.Parameters.AddWithValue("@design", txtdesign.Text)
            sheetCmd.Parameters.AddWithValue("@shape", txtshape.Text)
            sheetCmd.Parameters.AddWithValue("@color", txtcolor.Text)
            sheetCmd.Parameters.AddWithValue("@qnty", txtqunt.Text)
            sheetCmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
            sheetCmd.Parameters.AddWithValue("@tno", txttno.Text)
            sheetCmd.Parameters.AddWithValue("@strtbale", CStr(stbal))
            sheetCmd.Parameters.AddWithValue("@endbale", CStr(enbal))
            sheetCmd.Parameters.AddWithValue("@weight", weight)
            sheetCmd.Parameters.AddWithValue("@quality", txtquality.Text)
            sheetCmd.Parameters.AddWithValue("@rate", txtratt.Text)
            sheetCmd.ExecuteNonQuery()
            Dim optionsQuery As String = "insert into orderoptions values(@osno,@optno,@warp,@weft,@pht,@grswt,@prodmangr,@dispno)"
            Dim optionsCmd As MySqlCommand = New MySqlCommand(optionsQuery, con)
            optionsCmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            optionsCmd.Parameters.AddWithValue("@optno", CStr(aq + 1))
            optionsCmd.Parameters.AddWithValue("@warp", txtWarp.Text)
            optionsCmd.Parameters.AddWithValue("@weft", txtWeft.Text)
            optionsCmd.Parameters.AddWithValue("@pht", txtpht.Text)
            optionsCmd.Parameters.AddWithValue("@grswt", txtgrswt.Text)
            optionsCmd.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
            optionsCmd.Parameters.AddWithValue("@dispno", cmbdispno.Text)
            optionsCmd.ExecuteNonQuery()
            MsgBox(" Save Order Sheet Succssesfully!", MsgBoxStyle.Information)

        Catch myerror As MySqlException
            ' The order sheet insert or total update made above stays in the database when this
            ' block fails.
            MsgBox("Error While Saving Order Sheet Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
        ' The same text boxes are parsed again. They already passed the conversions at the top, so
        ' these cannot fail on format here.
        Dim isu As Integer = 0
        isu = CInt(txtqunt.Text)
        Dim ty As String = unit
        Dim oe As Integer = CInt(strtbal.Text)
        Dim en As Integer = CInt(endbal.Text)
        Try
            ' The three issue inserts take effect one by one. If a later one fails, the earlier
            ' rows stay and the Catch's error message is shown.
            Dim issueQuery As String = "insert into issueorder values(@id,@osno,@isudate,@qnty,@tno,@slipno,@unit,@strtbale,@endbale,@ddate,@size,@size,@typ,0,0)"
            Dim cmdst As MySqlCommand = New MySqlCommand(issueQuery, con)
            ' The issue rows are keyed by the weaver id in txtId together with the order sheet and
            ' slip numbers.
            cmdst.Parameters.AddWithValue("@id", txtId.Text)
            cmdst.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdst.Parameters.AddWithValue("@isudate", dt.Text)
            cmdst.Parameters.AddWithValue("@qnty", CStr(isu))
            cmdst.Parameters.AddWithValue("@tno", txttno.Text)
            cmdst.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdst.Parameters.AddWithValue("@unit", ty)
            cmdst.Parameters.AddWithValue("@strtbale", CStr(oe))
            cmdst.Parameters.AddWithValue("@endbale", CStr(en))
            ' The query uses @size in two positions, and this one parameter fills both.
            cmdst.Parameters.AddWithValue("@ddate", ddat.Text)
            cmdst.Parameters.AddWithValue("@size", txtsize.Text)
            cmdst.Parameters.AddWithValue("@typ", cmbtyp.Text)
            cmdst.ExecuteNonQuery()
            ' Records the quality, design, colour, rate and commission of this slip for the issue.
            Dim isudetailsQuery As String = "insert into isudetails values(@id,@osno,@slipno,@quality,@design,@color,@tno,@rate,@comission)"
            Dim cmdstm As MySqlCommand = New MySqlCommand(isudetailsQuery, con)
            cmdstm.Parameters.AddWithValue("@id", txtId.Text)
            cmdstm.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdstm.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdstm.Parameters.AddWithValue("@quality", txtquality.Text)
            cmdstm.Parameters.AddWithValue("@design", txtdesign.Text)
            cmdstm.Parameters.AddWithValue("@color", txtcolor.Text)
            cmdstm.Parameters.AddWithValue("@tno", txttno.Text)
            cmdstm.Parameters.AddWithValue("@rate", txtratt.Text)
            cmdstm.Parameters.AddWithValue("@comission", txtComission.Text)
            cmdstm.ExecuteNonQuery()
            ' A second rate row for the same id, sheet and slip, with a literal 0 between rate and
            ' commission.
            Dim rateQuery As String = "insert into isumasterrate values(@id,@osno,@slipno,@rate,0,@comission,@quality,@design,@size)"
            Dim cmdstm1 As MySqlCommand = New MySqlCommand(rateQuery, con)
            cmdstm1.Parameters.AddWithValue("@id", txtId.Text)
            cmdstm1.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdstm1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdstm1.Parameters.AddWithValue("@rate", txtratt.Text)
            cmdstm1.Parameters.AddWithValue("@comission", txtComission.Text)
            cmdstm1.Parameters.AddWithValue("@quality", txtquality.Text)
            cmdstm1.Parameters.AddWithValue("@design", txtdesign.Text)
            cmdstm1.Parameters.AddWithValue("@size", txtsize.Text)
            cmdstm1.ExecuteNonQuery()
            ' Only the first row matching this sheet and tno is read; its column 0 is the issued
            ' quantity.
            Dim seq As String = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
            Dim cmdt As MySqlCommand = New MySqlCommand(seq, con)
            cmdt.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdt.Parameters.AddWithValue("@tno", txttno.Text)
            Dim eldl As Integer
            Dim drd As MySqlDataReader

            Try
                drd = cmdt.ExecuteReader
                drd.Read()
                eldl = drd.GetValue(0)
                Dim tnom As Integer = drd.GetValue(4)
                ' Running issued total for this order line. For example, 4 already issued plus 6
                ' now gives 10. With no row, Read returns False, GetValue throws into the empty
                ' Catch, eldl stays 0, and the update below matches nothing.
                eldl = eldl * 1 + isu
                Dim strsd As String = drd.GetString(2)
                drd.Close()

            Catch ex As exception



            Finally
                ' Closes the reader on every path so that the connection can run the update that
                ' follows.
                drd.Close()
            End Try

            Dim seqd As String = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
            Dim cmdtd As MySqlCommand = New MySqlCommand(seqd, con)
            ' The new running total is sent as text. It is "0" when the read above failed.
            cmdtd.Parameters.AddWithValue("@isueqnty", CStr(eldl))
            cmdtd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdtd.Parameters.AddWithValue("@tno", txttno.Text)
            cmdtd.ExecuteNonQuery()
            ' Reads the issued quantity for the whole order sheet so that this issue can be added
            ' to it.
            Dim issuedQuery As String = "select issueqnty from ordersheet where osno=@osno"
            Dim cmdtl As MySqlCommand = New MySqlCommand(issuedQuery, con)
            cmdtl.Parameters.AddWithValue("@osno", txtordersheet.Text)
            Dim eld As Integer
            ' As above, the reader is opened outside the inner Try, so a failing query jumps to
            ' the outer Catch.
            Dim dtd As MySqlDataReader = cmdtl.ExecuteReader

            Try
                dtd.Read()
                eld = dtd.GetValue(0)
                ' Same accumulation at order-sheet level. With no matching row, eld stays 0 and
                ' the update below changes nothing.
                eld = eld + isu
                dtd.Close()

            Catch ex As exception


            Finally
                ' Frees the connection before the ordersheet update.
                dtd.Close()
            End Try
            Dim issuedUpdate As String = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
            Dim cmdtkl As MySqlCommand = New MySqlCommand(issuedUpdate, con)
            cmdtkl.Parameters.AddWithValue("@issueqnty", CStr(eld))
            cmdtkl.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdtkl.ExecuteNonQuery()
            MsgBox(" Save Issue Order Succssesfully!", MsgBoxStyle.Information)

        Catch ex As Exception
            ' After this message, execution continues to savQDSCS below. Earlier rows of this
            ' block are not removed.
            MsgBox("Error While Saving Issue Order Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")

        End Try
        ' Runs after a successful issue block and after a failed one. It does not run after the
        ' earlier Exit Function paths.
        savQDSCS()
        Me.txtSlipNo.Focus()
        ' Clearing the quantity means the required-field check in btnsav_Click stops a second save
        ' until a new quantity is typed.
        txtqunt.Text = ""

    End Function

    ''' <summary>
    ''' Inserts the current quality, design, size, colour and shape into their one-column tables.
    ''' Each insert has its own Try with an empty Catch, so a rejected value is ignored and the rest
    ''' still run. It always returns False.
    ''' </summary>
    Public Function savQDSCS() As Boolean
        Try
            Dim sve As Object = "insert into quality values(@value)"
            Dim cmd As MySqlCommand = New MySqlCommand(sve, con)
            cmd.Parameters.AddWithValue("@value", txtquality.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim sve1 As Object = "insert into design values(@value)"
            Dim cmd1 As MySqlCommand = New MySqlCommand(sve1, con)
            cmd1.Parameters.AddWithValue("@value", txtdesign.Text)
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim sve2 As Object = "insert into siz values(@value)"
            Dim cmd2 As MySqlCommand = New MySqlCommand(sve2, con)
            cmd2.Parameters.AddWithValue("@value", txtsize.Text)
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim sve3 As Object = "insert into color values(@value)"
            Dim cmd3 As MySqlCommand = New MySqlCommand(sve3, con)
            cmd3.Parameters.AddWithValue("@value", txtcolor.Text)
            cmd3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            Dim sve4 As Object = "insert into shape values(@value)"
            Dim cmd4 As MySqlCommand = New MySqlCommand(sve4, con)
            cmd4.Parameters.AddWithValue("@value", txtshape.Text)
            cmd4.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Proposes the next bale number: the highest numeric endbale, plus 1. For example, 37 gives
    ''' 38, and an empty table gives 1. Always returns False.
    ''' </summary>
    Public Function cretBaleNo() As Boolean
        ' Holds the highest bale number seen so far. It stays 0 when the table is empty or has no
        ' numeric values.
        Dim sc As Integer = 0
        Dim secq As Object = "select endbale from sheetdetails"
        Dim cmdk As MySqlCommand = New MySqlCommand(secq, con)
        Dim dra As MySqlDataReader = cmdk.ExecuteReader
        Try
            While (dra.Read())
                ' Non-numeric endbale values are skipped. A NULL makes GetString throw into the
                ' Catch, which ends the scan with the maximum found up to that point.
                If IsNumeric(dra.GetString(0)) AndAlso CInt(dra.GetString(0)) > sc Then sc = CInt(dra.GetString(0))
            End While
            dra.Close()
        Catch ex As exception

        Finally
            dra.Close()
        End Try
        Dim send As Integer = sc + 1
        ' Start and end both get the same number, so the proposed range covers a single bale.
        strtbal.Text = send
        endbal.Text = send
    End Function
    ''' <summary>
    ''' The checks run in a fixed order, and only the first empty box is reported and focused. Only
    ''' emptiness is checked; a non-numeric quantity fails later inside SaveDataorder.
    ''' </summary>
    Private Sub btnsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsav.Click
        Try
            If txtquality.Text = "" Then
                MsgBox("Please Enter Quality Field .", MsgBoxStyle.Exclamation, "Required")
                txtquality.Focus()
            ElseIf txtdesign.Text = "" Then
                MsgBox("Please Enter Design Field .", MsgBoxStyle.Exclamation, "Required")
                txtdesign.Focus()
            ElseIf txtcolor.Text = "" Then
                MsgBox("Please Enter Colour Field .", MsgBoxStyle.Exclamation, "Required")
                txtcolor.Focus()
            ElseIf txtsize.Text = "" Then
                MsgBox("Please Enter Size Field .", MsgBoxStyle.Exclamation, "Required")
                txtsize.Focus()
            ElseIf txtqunt.Text = "" Then
                MsgBox("Please Enter Quantity Field .", MsgBoxStyle.Exclamation, "Required")
                txtqunt.Focus()
            ElseIf txtId.Text = "" Then
                MsgBox("Please Enter Issue to Weaver .", MsgBoxStyle.Exclamation, "Required")
                txtId.Focus()
            ElseIf txtSlipNo.Text = "" Then
                MsgBox("Please Enter Slip No.", vbExclamation, "Required")
                txtSlipNo.Focus()
            ElseIf txtordersheet.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", MsgBoxStyle.Exclamation, "Required")
                txtordersheet.Focus()
            ElseIf txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", vbExclamation, "Required")
                txtbuyercode.Focus()
            Else

                Dim action As DialogResult
                ' The MsgBoxResult is compared as a DialogResult. Yes has the value 6 in both, so
                ' the comparison works.
                action = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
                If action = DialogResult.Yes Then
                    SaveDataorder()
                End If
            End If
        Catch ex As Exception
            ' Any exception from the save, including a bad number in a text box, ends here with a
            ' message.
            MsgBox("Error While Saving Data!" & vbCr & ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Enter on the rate box ends the entry chain on the save button.
    ''' </summary>
    Private Sub txtratt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtratt.KeyDown
        If e.KeyCode = Keys.Enter Then

            btnsav.Focus()
        End If
    End Sub

    Private Sub txtratt_TextChanged(sender As Object, e As EventArgs) Handles txtratt.TextChanged

    End Sub

    Private Sub strtbal_TextChanged(sender As Object, e As EventArgs) Handles strtbal.TextChanged

    End Sub

    ''' <summary>
    ''' Enter runs Setid, and leaving the box runs it again through LostFocus, so one entry can
    ''' trigger two lookups.
    ''' </summary>
    Private Sub cmbchallan_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbchallan.KeyDown
        If e.KeyCode = Keys.Enter Then

            Setid()
        End If
    End Sub
    ''' <summary>
    ''' Finds the weaver id for the slip number in cmbchallan and shows that contractor's address.
    ''' It returns False when no issue row matches or the query fails, and True otherwise. This
    ''' includes the case where the contractor lookup fails silently.
    ''' </summary>
    Public Function Setid() As Boolean

        cmbid.Text = ""
        Dim yeah As Boolean = False
        Dim sid As String
        Try
            Dim cid As String = "select distinct(id) from issueorder where slipno=@slipno"
            Dim stcmd As MySqlCommand = New MySqlCommand(cid, con)
            stcmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            Dim drt As MySqlDataReader = stcmd.ExecuteReader


            ' When several ids share the slip number, the last one read is kept.
            While drt.Read()
                yeah = True
                sid = drt.GetString(0)

            End While
            drt.Close()
            ' This runs before the found check, so with no match sid is Nothing and cmbid stays
            ' blank.
            cmbid.Text = sid
            If yeah = True Then

            Else
                Setid = False

                Exit Function
            End If
        Catch ex As Exception
            Setid = False
            Exit Function
        End Try
        Try

            Dim add As String
            Dim saddrs As String
            ' The columns are read by position from select *, so indexes 2, 5, 6, 7 and 11 depend
            ' on the contractor table's column order.
            Dim cid As String = "select * from contractor where cid=@cid"
            Dim stcmd As MySqlCommand = New MySqlCommand(cid, con)
            stcmd.Parameters.AddWithValue("@cid", sid)
            Dim drt As MySqlDataReader = stcmd.ExecuteReader
            Try
            While drt.Read()
                add = drt.GetString(2) & " " & drt.GetString(5) & " " & drt.GetString(6)
                saddrs = drt.GetString(7) & "  GST/ PAN No " & drt.GetString(11)
            End While
            Finally
            drt.Close()
            End Try

            ' With no contractor row, add and saddrs are Nothing and both labels end up empty.
            lbladrs.Text = add
            lblmob.Text = saddrs

        Catch ex As Exception

        End Try
        Setid = True
    End Function

    Private Sub cmbchallan_LostFocus(sender As Object, e As EventArgs) Handles cmbchallan.LostFocus
        Setid()

    End Sub

    Private Sub cmbchallan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbchallan.SelectedIndexChanged

    End Sub

    Private Sub dt_KeyDown(sender As Object, e As KeyEventArgs) Handles dt.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter on the issue date moves to the next date box.
            txtddt.Focus()
        End If
    End Sub

    Private Sub dt_ValueChanged(sender As Object, e As EventArgs) Handles dt.ValueChanged

    End Sub

    Private Sub Label32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label32.Click

    End Sub


    ''' <summary>
    ''' Acts only while isSlipNo is True. Column 0 fills four quantity boxes, and subitem indexes 1,
    ''' 6, 9, 10, 11, 14 and 15 must match the list's column layout. With several rows selected,
    ''' the last one wins.
    ''' </summary>
    Private Sub list_MouseClick(sender As Object, e As MouseEventArgs) Handles list.MouseClick
        If isSlipNo = True Then
            For Each idx As Integer In list.SelectedIndices
                ' Records the clicked row's index in the form-level ind.
                ind = idx
                txtqnt.Text = list.Items(idx).Text
                txtqnt2.Text = list.Items(idx).Text
                txtPqnty.Text = list.Items(idx).Text
                Txttotissu.Text = list.Items(idx).Text
                txtPrate.Text = list.Items(idx).SubItems.Item(9).Text
                txtpBale.Text = list.Items(idx).SubItems.Item(1).Text
                txtPremarks.Text = list.Items(idx).SubItems.Item(11).Text
                chgsiz.Text = list.Items(idx).SubItems.Item(6).Text
                lenth.Text = list.Items(idx).SubItems.Item(10).Text
                datfrom.Text = list.Items(idx).SubItems.Item(14).Text
                datto.Text = list.Items(idx).SubItems.Item(15).Text
            Next

        End If
    End Sub

    ''' <summary>
    ''' Both branches call LoadOrderData, so the order data is reloaded unless cbSubJobOrder is
    ''' checked.
    ''' </summary>
    Private Sub stndsiz_CheckedChanged(sender As Object, e As EventArgs) Handles stndsiz.CheckedChanged
        If cbSubJobOrder.Checked Then
        Else

            If CheckBox1.Checked Then
                LoadOrderData()
            Else

                LoadOrderData()
            End If
        End If
        ' With CheckBox1 on, each change swaps between RadioButton1 (unit "M") and RadioButton5
        ' (unit "Y"). Other unit buttons are left alone.
        If CheckBox1.Checked Then
            If RadioButton1.Checked Then
                RadioButton5.Checked = True
            ElseIf RadioButton5.Checked Then
                RadioButton1.Checked = True
            End If
        Else
        End If
    End Sub

    Private Sub rbkhap_CheckedChanged(sender As Object, e As EventArgs) Handles rbkhap.CheckedChanged

        ' Same reload and swap as stndsiz_CheckedChanged.
        If cbSubJobOrder.Checked Then
        Else

            If CheckBox1.Checked Then
                LoadOrderData()
            Else

                LoadOrderData()
            End If
        End If
        If CheckBox1.Checked Then
            If RadioButton1.Checked Then
                RadioButton5.Checked = True
            ElseIf RadioButton5.Checked Then
                RadioButton1.Checked = True
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Reloads the order data unless cbSubJobOrder is checked, then swaps the unit buttons.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        If cbSubJobOrder.Checked Then
        Else

            If CheckBox1.Checked Then
                LoadOrderData()
            Else

                LoadOrderData()
            End If
        End If
        ' Both branches swap, so every toggle flips the unit. For example, with RadioButton1 ("M")
        ' selected, ticking selects RadioButton5 ("Y"), and unticking returns to RadioButton1.
        If CheckBox1.Checked Then
            If RadioButton1.Checked Then
                RadioButton5.Checked = True
            ElseIf RadioButton5.Checked Then
                RadioButton1.Checked = True
            End If
        Else
            If RadioButton1.Checked Then
                RadioButton5.Checked = True
            ElseIf RadioButton5.Checked Then
                RadioButton1.Checked = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Chooses what the order number box lists: colours if CheckBox3 is on, otherwise designs if
    ''' CheckBox5 is on, otherwise orders. It relabels the box and clears its text.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        If CheckBox3.Checked Then
            loadColor()
            lblOsNo.Text = "Colour"
            txtordersheet.Text = ""
        ElseIf CheckBox5.Checked Then
            loddesgn()
            lblOsNo.Text = "Design"
            txtordersheet.Text = ""
        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"
            txtordersheet.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Keeps the yard and metre boxes from both being ticked. It has no Handles clause, so it is
    ''' not attached to the event here, unlike ChkalMtr_CheckedChanged.
    ''' </summary>
    Private Sub chkalYd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkalYd.Checked = True Then
            ChkalMtr.Checked = False

        Else

        End If

    End Sub

    Private Sub ChkalMtr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkalMtr.CheckedChanged
        ' Ticking metres clears yards, but unticking leaves the yard box as it is.
        If ChkalMtr.Checked = True Then
            chkalYd.Checked = False

        Else

        End If
    End Sub
End Class
