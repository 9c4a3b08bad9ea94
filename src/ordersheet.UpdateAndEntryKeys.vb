' Handles data entry and saving for the order sheet form. KeyDown handlers move focus along a
' fixed chain of entry boxes, and KeyPress handlers block letters in the numeric boxes. Picking a
' quality fills its HSN code from the collection table. The ListView1 picker copies a catalogue
' row into the entry boxes. update_Data writes the edited grid back to the ordersheet and
' sheetdetails tables through the shared connection con, which it expects to be open already. It
' uses the fields listRow and counter to split rows already stored from newly added ones, and it
' reads the running field totqnty and then resets it to zero.
Imports MySql.Data.MySqlClient

Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter moves focus along design, color, size, and separately along shape, hsn, quantity,
    ''' rate, weight, remarks and then Button1.
    ''' </summary>
    Private Sub txtdesign_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Quantity, rate and weight only pass focus on when they hold text, so pressing Enter in an
    ''' empty box leaves the cursor there.
    ''' </summary>
    Private Sub txtquantity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquantity.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtquantity.Text <> "" Then
                txtRate.Focus()
            End If

        End If
    End Sub

    Private Sub txtRate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtRate.Text <> "" Then
                txtweight.Focus()
            End If

        End If
    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    Private Sub txtweight_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtweight.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtweight.Text <> "" Then
                txtremarks.Focus()
            End If

        End If
    End Sub

    Private Sub txtshape_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        If e.KeyCode = Keys.Enter Then
            txthsn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the quantity box.
    ''' </summary>
    Private Sub txthsn_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthsn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquantity.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Bales goes straight to remarks and skips quantity, rate and weight.
    ''' </summary>
    Private Sub txtBales_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBales.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub
    Private Sub txtremarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' If no buyer code is entered, a message is shown and no dialog opens.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        If txtbuyercode.Text = "" Then

            MsgBox("There are no Buyer code selected Please select perticular buyer code", MsgBoxStyle.Information, "Blank fields")
        Else

            ' The buyer code and flag go into the shared TORVAVIK.components fields before the
            ' dialog is shown, because that is the only way the code here passes them on.
            TORVAVIK.components.Buyer_Cod = txtbuyercode.Text
            TORVAVIK.components.Buyer_Boolean = True


            Dim bd As New BuyerDetails
            bd.ShowDialog()

            ' ShowDialog blocks, so this line runs only after BuyerDetails has been closed.
            bd.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Clearing the order sheet number resets OSNO_Bool. Either way, the date pickers replace the
    ''' text date fields that Show put up.
    ''' </summary>
    Private Sub txtordersheet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordersheet.TextChanged
        Try
            ' In Visual Basic an empty string compares equal to Nothing, so clearing the box also
            ' counts here.
            If txtordersheet.Text = Nothing Then
                TORVAVIK.components.OSNO_Bool = False
            End If


            ' Despite the summary above, dt_visbletr hides the date pickers (dt, ddt, ordstrtdt,
            ' odcmpdt) and shows the text date fields. Any exception is swallowed.
            dt_visbletr()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the pickers dt and ddt and hides txtdate, txtdd, ostart and ocomp. Unlike dt_visbletr,
    ''' it leaves ordstrtdt and odcmpdt as they are.
    ''' </summary>
    Function dt_visble()
        dt.Visible = True

        ddt.Visible = True
        txtdate.Visible = False

        txtdd.Visible = False
        ostart.Visible = False
        ocomp.Visible = False
    End Function

    Function dt_visbletr()
        dt.Visible = False

        ddt.Visible = False
        ordstrtdt.Visible = False

        odcmpdt.Visible = False
        txtdate.Visible = True

        txtdd.Visible = True
        ostart.Visible = True
        ocomp.Visible = True
    End Function

    ''' <summary>
    ''' Works in three passes. First it reads the stored quantity of each existing row (index 0 to
    ''' listRow - counter). Next it updates rows whose grid quantity equals or is below the stored
    ''' one. Rows with a larger quantity get no update at all. Last it inserts the rows after
    ''' listRow as new detail and options rows. The ordersheet header is updated at most once per
    ''' call. All commands run on con with no transaction, so a failure partway leaves the earlier
    ''' writes in place.
    ''' </summary>
    Function update_Data() As Boolean
        Dim dit, endbale As Integer
        Dim datat As String
        Dim storedqnty As New List(Of Integer)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim ot, oqi As Integer
        Dim start As Integer
        Dim endb, tbl, mbn As Integer
        Dim q As String
        ' List rows must stay in the order they were loaded in, because the second loop indexes them
        ' and storedqnty by the same i.
        For i As Integer = 0 To (listRow - counter)

            ' Each row is matched by order sheet number plus tno, taken from subitem 11. If no row
            ' matches, Read returns False and GetValue throws. The Finally still closes the reader
            ' before the exception leaves the method.
            q = "select quantity from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(11).Text)
            cmdr = cmd.ExecuteReader
            Try
                cmdr.Read()
                storedqnty.Add(cmdr.GetValue(0))
            Finally
                cmdr.Close()
            End Try
        Next
        ' The flag ot stays 0 until the header row has been written. Whichever branch meets the
        ' first qualifying row does the header update and sets ot to 1, so the totals are added
        ' only once.
        ot = 0
        Dim q1, tn As String
        Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim cmdr1, cmdr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim tot As Object
        Dim totq As Double
        Dim storedtot As Double
        Dim bsp1, bt, ptn As Integer
        For i As Integer = 0 To (listRow - counter)
            ' The quantity text in subitem 5 is converted to a number for this comparison, so "20"
            ' equals a stored 20.
            If list.Items(i).SubItems(5).Text = storedqnty(i) Then
                If ot = 0 Then
                    tot = (SeperateBales(list.Items(i).SubItems(7).Text, 1) * 1) + (list.Items(i).SubItems(5).Text * 1)

                    ptn = 0

                    Dim q31, q32 As String
                    Dim cmd31, cmd32 As MySql.Data.MySqlClient.MySqlCommand
                    Dim cmdr31, cmdr32 As MySql.Data.MySqlClient.MySqlDataReader

                    q31 = "select distinct(endbale) from ordersheet where osno=@osno and pono=@pono"
                    cmd31 = New MySql.Data.MySqlClient.MySqlCommand(q31, con)
                    cmd31.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd31.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmdr31 = cmd31.ExecuteReader
                    Try
                        cmdr31.Read()
                        ' The stored end bale is read as a string, converted, and then increased
                        ' by the field totqnty. For example, a stored 500 with totqnty 40 gives
                        ' 540.
                        ptn = cmdr31.GetString(0)
                    Finally
                        cmdr31.Close()
                    End Try

                    ptn = ptn + totqnty

                    totq = CDbl(0)

                    q31 = "select distinct(totqnty) from ordersheet where osno=@osno and pono=@pono"
                    cmd31 = New MySql.Data.MySqlClient.MySqlCommand(q31, con)
                    cmd31.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd31.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmdr31 = cmd31.ExecuteReader
                    Try
                        cmdr31.Read()
                        storedtot = cmdr31.GetString(0)
                    Finally
                        cmdr31.Close()
                    End Try

                    ' The total quantity grows the same way. A stored 1200 plus totqnty 40 writes
                    ' 1240.
                    totq = storedtot + totqnty

                    ' When Byrcodchng is checked, the header also gets a new pono, buyercode and
                    ' osno from TextBox1, TextBox3 and TextBox2. The WHERE clause still uses the
                    ' old txtordersheet and txtpono values, so the existing row is found before it
                    ' is renamed.
                    If Byrcodchng.Checked = True Then

                        Dim q2 As String = "update ordersheet set  pono=@newpono, buyercode=@buyercode,osno=@newosno,dd=@dd,dat=@dat,issuedat=@issuedat,recievedat=@recievedat,totqnty=@totqnty,endbale=@endbale where osno=@osno and pono=@pono"
                        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(q2, con)
                        cmd2.Parameters.AddWithValue("@newpono", TextBox1.Text)
                        cmd2.Parameters.AddWithValue("@buyercode", TextBox3.Text)
                        cmd2.Parameters.AddWithValue("@newosno", TextBox2.Text)
                        cmd2.Parameters.AddWithValue("@dd", ddt.Text)
                        cmd2.Parameters.AddWithValue("@dat", dt.Text)
                        cmd2.Parameters.AddWithValue("@issuedat", ordstrtdt.Text)
                        cmd2.Parameters.AddWithValue("@recievedat", odcmpdt.Text)
                        cmd2.Parameters.AddWithValue("@totqnty", CStr(totq))
                        cmd2.Parameters.AddWithValue("@endbale", CStr(ptn))
                        cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd2.Parameters.AddWithValue("@pono", txtpono.Text)
                        cmd2.ExecuteNonQuery()
                    Else
                        Dim q2 As String = "update ordersheet set  dd=@dd,dat=@dat,issuedat=@issuedat,recievedat=@recievedat,totqnty=@totqnty,endbale=@endbale where osno=@osno and pono=@pono"
                        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(q2, con)
                        cmd2.Parameters.AddWithValue("@dd", ddt.Text)
                        cmd2.Parameters.AddWithValue("@dat", dt.Text)
                        cmd2.Parameters.AddWithValue("@issuedat", ordstrtdt.Text)
                        cmd2.Parameters.AddWithValue("@recievedat", odcmpdt.Text)
                        cmd2.Parameters.AddWithValue("@totqnty", CStr(totq))
                        cmd2.Parameters.AddWithValue("@endbale", CStr(ptn))
                        cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd2.Parameters.AddWithValue("@pono", txtpono.Text)
                        cmd2.ExecuteNonQuery()
                    End If
                    ot = 1
                End If
                ' For an unchanged quantity, the detail row keeps its quantity and bale range.
                ' Only the descriptive fields, rate, average weight and maxissuebale are
                ' rewritten, plus osno when the keys are being changed.
                If Byrcodchng.Checked = False Then
                    q1 = "update sheetdetails set quality=@quality,design=@design,color=@color,siz=@siz,shape=@shape,avgwt=@avgwt, rate=@rate, remarks=@remarks, maxissuebale=@maxissuebale where osno=@osno and tno=@tno"
                Else
                    q1 = "update sheetdetails set osno=@newosno, quality=@quality,design=@design,color=@color,siz=@siz,shape=@shape,avgwt=@avgwt, rate=@rate, remarks=@remarks, maxissuebale=@maxissuebale where osno=@osno and tno=@tno"
                End If

                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(q1, con)
                If Byrcodchng.Checked = True Then
                    cmd1.Parameters.AddWithValue("@newosno", TextBox2.Text)
                End If
                cmd1.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd1.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd1.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd1.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd1.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd1.Parameters.AddWithValue("@avgwt", list.Items(i).SubItems(8).Text)
                cmd1.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd1.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                cmd1.Parameters.AddWithValue("@maxissuebale", list.Items(i).SubItems(17).Text)
                cmd1.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd1.Parameters.AddWithValue("@tno", list.Items(i).SubItems(11).Text)
                cmd1.ExecuteNonQuery()
            ElseIf (list.Items(i).SubItems(5).Text < storedqnty(i)) Then
                If ot = 0 Then
                    Dim q31, q32 As String
                    Dim cmd31, cmd32 As MySql.Data.MySqlClient.MySqlCommand
                    Dim cmdr31, cmdr32 As MySql.Data.MySqlClient.MySqlDataReader

                    q31 = "select distinct(endbale) from ordersheet where osno=@osno and pono=@pono"
                    cmd31 = New MySql.Data.MySqlClient.MySqlCommand(q31, con)
                    cmd31.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd31.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmdr31 = cmd31.ExecuteReader
                    Try
                        cmdr31.Read()
                        tbl = cmdr31.GetString(0)
                    Finally
                        cmdr31.Close()
                    End Try

                    tbl = tbl + totqnty

                    q31 = "select distinct(totqnty) from ordersheet where osno=@osno and pono=@pono"
                    cmd31 = New MySql.Data.MySqlClient.MySqlCommand(q31, con)
                    cmd31.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd31.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmdr31 = cmd31.ExecuteReader
                    Try
                        cmdr31.Read()
                        storedtot = cmdr31.GetString(0)
                    Finally
                        cmdr31.Close()
                    End Try
                    totq = storedtot + totqnty

                    Dim q2 As String = "update ordersheet set totqnty=@totqnty,endbale=@endbale where osno=@osno and pono=@pono"
                    If Byrcodchng.Checked = True Then
                        q2 = "update ordersheet set  pono=@newpono, buyercode=@buyercode,osno=@newosno,totqnty=@totqnty,endbale=@endbale where osno=@osno and pono=@pono"
                    End If
                    Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(q2, con)
                    If Byrcodchng.Checked = True Then
                        cmd2.Parameters.AddWithValue("@newpono", TextBox1.Text)
                        cmd2.Parameters.AddWithValue("@buyercode", TextBox3.Text)
                        cmd2.Parameters.AddWithValue("@newosno", TextBox2.Text)
                    End If
                    cmd2.Parameters.AddWithValue("@totqnty", CStr(totq))
                    cmd2.Parameters.AddWithValue("@endbale", CStr(tbl))
                    cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd2.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmd2.ExecuteNonQuery()
                    ot = 1
                End If
                ' The new end bale is the first part of the bale text plus the quantity, minus
                ' one. For example, a first part of 101 with quantity 20 gives 121, so 120 is
                ' stored.
                Dim bltp As Object = (SeperateBales(list.Items(i).SubItems(7).Text, 1) * 1) + (list.Items(i).SubItems(5).Text * 1)
                q = "update sheetdetails set osno=@newosno,quality=@quality,design=@design,color=@color,siz=@siz,shape=@shape,quantity=@quantity, endbale=@endbale,avgwt=@avgwt,remarks=@remarks, maxissuebale=@maxissuebale, rate=@rate where osno=@osno and tno=@tno"

                cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
                ' This branch always writes osno, and it takes the value from strosno rather than
                ' TextBox2, whether or not Byrcodchng is checked.
                cmd.Parameters.AddWithValue("@newosno", strosno.Text)
                cmd.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@quantity", list.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@endbale", CStr(bltp - 1))
                cmd.Parameters.AddWithValue("@avgwt", list.Items(i).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@maxissuebale", list.Items(i).SubItems(17).Text)
                cmd.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(11).Text)
                cmd.ExecuteNonQuery()

            End If
        Next


        ' Rows after index listRow were added in the grid since loading. When listRow is the last
        ' index, nothing is inserted.
        If listRow <> list.Items.Count - 1 Then
            For i As Integer = listRow + 1 To list.Items.Count - 1

                ' max(tno) is queried again on every pass. Each insert raises the maximum, so
                ' successive new rows get consecutive tno values.
                q = "select max(tno) from sheetdetails where osno=@osno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)

                cmdr = cmd.ExecuteReader
                cmdr.Read()
                tbl = cmdr.GetValue(0)
                cmdr.Close()


                start = 0
                ' Scans endbale across every sheetdetails row, not just this sheet, keeps the
                ' largest value and adds one.
                q = "select endbale from sheetdetails"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
                Dim DR3 As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
                While DR3.Read
                    endb = DR3.GetValue(0)
                    If endb > start Then
                        start = endb
                    End If

                End While
                DR3.Close()
                start = start + 1
                Dim avgweight As Decimal
                ' The average weight text is converted to Decimal here. Non-numeric text throws
                ' before the insert runs.
                avgweight = list.Items(i).SubItems(8).Text
                ' The insert lists no columns, so its values must follow the table's column order
                ' exactly. Two columns are always written as literal 0.
                q = "insert into sheetdetails values(@osno,@siz,@design,@shape,@color,@quantity,@remarks,0,@tno,@startbale,@endbale,@maxissuebale,@avgwt,0,@quality,@rate)"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@quantity", list.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@tno", tbl + 1)
                ' The start and end bales are parts 1 and 2 of the bale text in subitem 7, split
                ' by SeperateBales.
                cmd.Parameters.AddWithValue("@startbale", SeperateBales(list.Items(i).SubItems(7).Text, 1))
                cmd.Parameters.AddWithValue("@endbale", SeperateBales(list.Items(i).SubItems(7).Text, 2))
                cmd.Parameters.AddWithValue("@maxissuebale", list.Items(i).SubItems(17).Text)
                cmd.Parameters.AddWithValue("@avgwt", avgweight)
                cmd.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd.ExecuteNonQuery()

                'designation options
                q = "insert into orderoptions values(@osno,@tno,@opt1,@opt2,@opt3,@opt4,@prodmangr,@opt5)"
                ' The options row uses the same osno and tno as the detail row just inserted. Opt1
                ' to opt5 come from subitems 12 to 16, and the production manager from
                ' cmbprodmangr is the same for every new row.
                cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@tno", tbl + 1)
                cmd.Parameters.AddWithValue("@opt1", list.Items(i).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@opt2", list.Items(i).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@opt3", list.Items(i).SubItems(14).Text)
                cmd.Parameters.AddWithValue("@opt4", list.Items(i).SubItems(15).Text)
                cmd.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
                cmd.Parameters.AddWithValue("@opt5", list.Items(i).SubItems(16).Text)
                cmd.ExecuteNonQuery()
            Next
        End If
        MsgBox("Data Updated Successfully.", vbInformation, "Update")
        ' Clearing totqnty stops a later update from adding the same amount to the stored totals
        ' again.
        totqnty = 0
    End Function

    Private Sub txtPqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPqnty.TextChanged

        Dim a As Integer
        ' Non-numeric text turns the box maroon and stops here, so the bale range in cmbPbale is
        ' recalculated only from valid numbers.
        Try
            a = CDbl(txtPqnty.Text) * 1
            txtPqnty.BackColor = Color.White
        Catch ex As Exception
            txtPqnty.BackColor = Color.Maroon
            Exit Sub
        End Try
        Try
            ' A smaller quantity shortens the original range from its first bale. For example,
            ' gloQnty 50, new quantity 30 and strAltBale(0) "101" give "101-130". An equal
            ' quantity leaves cmbPbale unchanged.
            If gloQnty > CDbl(txtPqnty.Text) Then
                cmbPbale.Text = strAltBale(0) & "-" & (CDbl(strAltBale(0)) * 1) + (CDbl(txtPqnty.Text) * 1) - 1

            ElseIf gloQnty < CDbl(txtPqnty.Text) Then
                ' createBaleNo runs first, and SBale is read after it. In the string, & binds more
                ' loosely than + and -, so SBale + de - 1 is added as a number. For example,
                ' gloQnty 50, new quantity 70, the old range 101 to 150 and SBale 301 give
                ' "101-150, 301-320".
                createBaleNo()
                Dim de As Integer
                de = (CDbl(txtPqnty.Text) - gloQnty)

                cmbPbale.Text = strAltBale(0) & "-" & strAltBale(1) & ", " & SBale & "-" & SBale + de - 1
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtquality_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.LostFocus

        ' The HSN code is refreshed both when a quality is picked from the list and when the box
        ' loses focus after typing.
        hsncod()

    End Sub

    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged
        hsncod()
    End Sub

    ''' <summary>
    ''' Uses its own connection con3 and opens and closes it inside this call. Only the first
    ''' matching collectionno is used. With no match, txthsn is cleared to "". If anything throws,
    ''' including Open on a connection that is already open, con3 is closed and txthsn stays as it
    ''' was.
    ''' </summary>
    Function hsncod()

        Dim iu As String = ""
        Try
            con3.Open()
            Dim q As String = "select collectionno from collection where quality =@quality"
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(q, con3)
            cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                iu = dr.GetString(0)
                Exit While
            End While
            dr.Close()
            con3.Close()
            txthsn.Text = iu
        Catch ex As Exception
            con3.Close()
        End Try
    End Function
    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub

    Private Sub txtsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsize.SelectedIndexChanged

    End Sub


    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only letters are blocked. Digits, punctuation and control keys such as Backspace still get
    ''' through.
    ''' </summary>
    Private Sub txtquantity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtquantity.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtweight_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtweight.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Text can still arrive without keystrokes, such as by pasting, so txtPqnty_TextChanged checks
    ''' again that the value is numeric.
    ''' </summary>
    Private Sub txtPqnty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPwaight_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPwaight.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPrate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the print form modally. No data is passed from this form here.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim os As New printOrderSheet
        os.ShowDialog()

    End Sub

    ''' <summary>
    ''' The ListView1 picker hides itself when it loses focus, on double-click and on Escape.
    ''' </summary>
    Private Sub ListView1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.LostFocus
        ListView1.Visible = False
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        ' With several selected rows, indxx ends up as the last index. An empty selection leaves
        ' indxx holding its previous value.
        insxx = ListView1.SelectedIndices

        For Each idx As Integer In insxx
            indxx = idx
        Next


    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ListView1.Visible = False
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Try
            ' The picker's columns are quality, design, size, color, shape, so subitem 2 fills
            ' size and subitem 3 fills color. A stale indxx throws, and the error is swallowed,
            ' leaving the boxes partly filled.
            txtquality.Text = ListView1.Items(indxx).Text
            txtdesign.Text = ListView1.Items(indxx).SubItems(1).Text
            txtsize.Text = ListView1.Items(indxx).SubItems(2).Text
            txtcolor.Text = ListView1.Items(indxx).SubItems(3).Text
            txtshape.Text = ListView1.Items(indxx).SubItems(4).Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Escape Then
            ListView1.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then

            Try
                txtquality.Text = ListView1.Items(indxx).Text
                txtdesign.Text = ListView1.Items(indxx).SubItems(1).Text
                txtsize.Text = ListView1.Items(indxx).SubItems(2).Text
                txtcolor.Text = ListView1.Items(indxx).SubItems(3).Text
                txtshape.Text = ListView1.Items(indxx).SubItems(4).Text
            Catch ex As Exception

            End Try
            ListView1.Visible = False
            txtsize.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Needs con open. Entries are appended, not cleared, so a second call lists each order sheet
    ''' number twice. Blank pono values are skipped. A pono that is not a whole number throws, and
    ''' the Catch closes the reader, so the remaining pono values are not added to autocomplete.
    ''' </summary>
    Function cmplt_ordsht() As Boolean
        Dim q As String = "select distinct(osno) from ordersheet"
        Dim cmd As New MySqlCommand(q, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader

        While dr.Read
            txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))
            txtordersheet.Items.Add(dr.GetString(0))
        End While
        dr.Close()

        Dim pono, previous As Integer
        pono = 0
        previous = 0
        Dim q1 As String = "select distinct(pono) from ordersheet"
        Dim cmd1 As New MySqlCommand(q1, con)
        Dim dr1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            While dr1.Read

                If dr1.GetString(0) <> "" Then
                    pono = dr1.GetString(0)
                    txtpono.AutoCompleteCustomSource.Add(dr1.GetString(0))
                    ' The variable previous keeps the largest pono seen during the loop.
                    If pono > previous Then
                        previous = pono
                    End If
                End If



            End While
            dr1.Close()
        Catch ex As Exception
            dr1.Close()
            pono = 0
            previous = 0
        End Try


    End Function

    ''' <summary>
    ''' Opens the buyer list modally. Focus is called only after the dialog has closed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim bl As New BuyerList
        bl.ShowDialog()
        bl.Focus()
    End Sub

    Private Sub txtRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged

    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub list_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list.KeyDown

    End Sub

    Private Sub list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged

    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the Allorder form modally, the same way as the buyer list.
    ''' </summary>
    Private Sub btnCreateCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCollection.Click
        Dim col As New Allorder
        col.ShowDialog()
        col.Focus()
    End Sub
End Class
