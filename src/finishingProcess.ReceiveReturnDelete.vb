' Receives, returns or deletes the carpets listed in ListView2 against the MySQL stock and
' finishing tables, and handles the keyboard entry of carpet size, rate and length type for the
' last row of ListView1. In the main routine, each carpet is first looked up in rawstock or
' finishedstock on con1 and checked in tempstock on con4. Writes go through con, first to
' tempstock, then to the finishing table chosen from finishingtype or stor_tbl, and for LOCAL
' SALES to packingdetail. The tbl_nm field carries the chosen table name into the SQL text.
' Enter-key handlers pass focus from field to field, and lod_fin_data fills the order, finishing
' type and finisher combo boxes.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finishing table name used by Button17_Click; it is concatenated into the SQL text because a
    ''' table name cannot be a query parameter. If the finishingtype lookup finds no row, it keeps
    ''' whatever value the previous carpet or call left in it.
    ''' </summary>
    Dim tbl_nm As String

    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents cmbodrno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents cmbfntyp As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' One pass over every ListView2 row, with the action picked by CheckBox3 (receive), CheckBox4
    ''' (return) or CheckBox5 (delete). It stops at the first check that fails: no box ticked,
    ''' confirmation answered No, empty challan, empty list, or no finisher selected. All three
    ''' steps run per carpet on the same connections, and no transaction wraps them.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click
        If CheckBox3.Checked = False And CheckBox4.Checked = False And CheckBox5.Checked = False Then
            MsgBox("Please Cheked Chekbox For Receive or Delete Carpet .")
            Exit Sub
        End If

        If MsgBox("Are you sure to Recieve Carpet?", MsgBoxStyle.YesNo, "Recieve Data") = MsgBoxResult.No Then
            Exit Sub
        End If
        If txtchal.Text = "" Then
            MsgBox("Please Enter Challan No.")
            Exit Sub
        End If
        Dim k As Integer
        Dim ss As String
        k = 0
        txtUpdate.Text = ""
        If ListView2.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ' In Visual Basic, comparing a string to Nothing treats Nothing as "", so an empty
        ' finisher text also stops here.
        If cmbFinRec.Text = Nothing Then
            MsgBox("Please Select Finisher ID", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        Dim ff As Boolean = False
        Dim da As MySqlDataReader
        ss = "tempstock"
        Dim findCmd As New MySqlCommand, str As String
        Dim tempReader As MySqlDataReader
        For k = 0 To ListView2.Items.Count - 1
            ff = False

            Call con1.Close()
            Call con1.Open()
            ' The stock lookup runs for every finishing type except LOCAL SALES, and also for
            ' LOCAL SALES when receiving. Only the receive branch below uses its result.
            If fi_type <> "LOCAL SALES" Or CheckBox3.Checked = True Then
                str = "select * from rawstock where baleno=@baleno"
                findCmd = New MySqlCommand(str, con1)
                findCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
                da = findCmd.ExecuteReader

                Dim pens As Integer = 0

                ' When several rows share the bale number, the last row's column 12 becomes pens.
                ' ff records whether any row matched, so finishedstock is searched only when
                ' rawstock has none.
                While da.Read

                    ff = True
                    pens = da.GetValue(12)
                End While
                If ff = False Then
                    da.Close()
                    str = "select * from finishedstock where baleno=@baleno"
                    findCmd = New MySqlCommand(str, con1)
                    findCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
                    da = findCmd.ExecuteReader
                    While da.Read
                        ff = True
                        pens = da.GetValue(12)
                    End While
                End If
                If CheckBox3.Checked = True Then
                    If ff = True Then

                        ' tempstock is read on con4 because da is still open on con1 and is read
                        ' again at the insert for column 6. A MySQL connection allows only one
                        ' open reader at a time.
                        Call con4.Open()
                        Dim d As String = "select * from tempstock where baleno=@baleno"
                        findCmd = New MySqlCommand(d, con4)
                        findCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
                        tempReader = findCmd.ExecuteReader
                        ' From here ff no longer means "found in stock" but "already present in
                        ' tempstock", and it drives the insert-or-update choice.
                        ff = False
                        Try
                            While tempReader.Read
                                ff = True
                                Exit While
                            End While
                            tempReader.Close()
                            Call con4.Close()
                        Catch ex As Exception
                            tempReader.Close()
                            Call con4.Close()
                        End Try
                        Try
                            ' With no tempstock row, a new one is inserted with instock 1;
                            ' otherwise only a row with instock 0 and the same osno is set back to
                            ' 1. A failure is passed on, so the carpet is not marked received below.
                            If ff = False Then


                                Dim sj As String = "insert into tempstock values(@osno, @baleno, @col3, @col4, @col6, @col5, @stock6, 1 ,@col9, @colno, @col11, @dat, @pens )"
                                Dim writeCmd As New MySqlCommand(sj, con)
                                writeCmd.Parameters.AddWithValue("@osno", ListView2.Items(k).SubItems(1).Text)
                                writeCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).SubItems(0).Text & " ")
                                writeCmd.Parameters.AddWithValue("@col3", ListView2.Items(k).SubItems(3).Text & " ")
                                writeCmd.Parameters.AddWithValue("@col4", ListView2.Items(k).SubItems(4).Text & " ")
                                writeCmd.Parameters.AddWithValue("@col6", ListView2.Items(k).SubItems(6).Text & " ")
                                writeCmd.Parameters.AddWithValue("@col5", ListView2.Items(k).SubItems(5).Text & " ")
                                writeCmd.Parameters.AddWithValue("@stock6", da.GetValue(6) & " ")
                                writeCmd.Parameters.AddWithValue("@col9", ListView2.Items(k).SubItems(9).Text & " ")
                                writeCmd.Parameters.AddWithValue("@colno", "No" & " ")
                                writeCmd.Parameters.AddWithValue("@col11", ListView2.Items(k).SubItems(11).Text & " ")
                                writeCmd.Parameters.AddWithValue("@dat", datIssuRec.Text)
                                writeCmd.Parameters.AddWithValue("@pens", pens & " ")
                                Call writeCmd.ExecuteNonQuery()
                            Else
                                Dim sj As Object = "update tempstock set instock = 1  where baleno=@baleno and instock = 0 and osno =@osno"
                                Dim writeCmd As New MySqlCommand(sj, con)
                                writeCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
                                writeCmd.Parameters.AddWithValue("@osno", ListView2.Items(k).SubItems(1).Text)
                                Call writeCmd.ExecuteNonQuery()
                            End If
                        Catch ex As Exception
                            Throw
                        End Try
                    End If
                End If
            End If

            Dim str1 As String
            ' Unless chkqntws is ticked, the table comes from the finishingtype row whose name
            ' matches subitem 11; if several rows match, the last one wins. For example, a
            ' column-1 value of "2" yields tbl_nm "finishing2". When chkqntws is ticked, stor_tbl
            ' is used unchanged.
            If chkqntws.Checked = False Then
                str1 = "select * from finishingtype where finishingname=@finname"
                Dim typeCmd As New MySqlCommand(str1, con)
                typeCmd.Parameters.AddWithValue("@finname", ListView2.Items(k).SubItems(11).Text & " ")

                Dim typeReader As MySqlDataReader = typeCmd.ExecuteReader
                While typeReader.Read
                    tbl_nm = "finishing" & typeReader.GetValue(1)
                End While
                typeReader.Close()
            Else
                tbl_nm = stor_tbl
            End If

            Dim str2 As String
            ' The boxes are checked in the order return, receive, delete. With CheckBox3 and
            ' CheckBox4 both ticked, the row is deleted and the receive parameters are skipped,
            ' yet the tempstock insert above and the packingdetail delete below still run. A
            ' return removes a row still out (instock=1), a receive closes it with instock=0 and
            ' the grid's date, penalty, rate, length and remarks, and a delete removes a row
            ' already received.
            If CheckBox4.Checked = True Then
                str2 = "delete from " & tbl_nm & " where baleno=@baleno and instock=1"
            ElseIf CheckBox3.Checked = True Then
                str2 = "update " & tbl_nm & " set instock=0,rdat=@rdat,penalty=@penalty,rate1=@rate1,len2=@len2,remarks=@remarks where baleno=@baleno and instock=1"
            ElseIf CheckBox5.Checked = True Then
                str2 = "delete from " & tbl_nm & " where baleno=@baleno and instock=0"
            End If

            ' If no box were ticked, str2 would be Nothing; the check at the top of the method
            ' keeps that from happening.
            Dim cmd As New MySqlCommand(str2, con)
            cmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
            ' Only the receive statement has these placeholders, so they are added only when it
            ' alone was chosen. Penalty comes from subitem 12, rate from 10, length from 7 and
            ' remarks from 8.
            If CheckBox4.Checked = False And CheckBox3.Checked = True Then
                cmd.Parameters.AddWithValue("@rdat", datIssuRec.Text)
                cmd.Parameters.AddWithValue("@penalty", ListView2.Items(k).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@rate1", ListView2.Items(k).SubItems(10).Text)
                cmd.Parameters.AddWithValue("@len2", ListView2.Items(k).SubItems(7).Text)
                cmd.Parameters.AddWithValue("@remarks", ListView2.Items(k).SubItems(8).Text)
            End If
            cmd.ExecuteNonQuery()


            ' On return or delete the carpet is put back in stock: tempstock, or rawstock when the
            ' tempstock update fails or, on return, finds no row.
            If CheckBox3.Checked = False Then
                Try
                    Dim sj As Object = "update tempstock set instock = 1  where baleno=@baleno and instock = 0 and osno =@osno"
                    Dim writeCmd As New MySqlCommand(sj, con)
                    writeCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
                    writeCmd.Parameters.AddWithValue("@osno", ListView2.Items(k).SubItems(1).Text)
                    ' ExecuteNonQuery returns the number of rows changed. A return that changes no
                    ' tempstock row throws on purpose, so the Catch puts the carpet back in
                    ' rawstock instead. A delete that changes no row does not fall back.
                    If writeCmd.ExecuteNonQuery() = 0 And CheckBox4.Checked = True Then Throw New Exception("not in tempstock")
                Catch ex As Exception
                    Dim sj As Object = "update rawstock set instock = 1  where baleno=@baleno and instock = 0 and osno =@osno"
                    Dim writeCmd As New MySqlCommand(sj, con)
                    writeCmd.Parameters.AddWithValue("@baleno", ListView2.Items(k).Text)
                    writeCmd.Parameters.AddWithValue("@osno", ListView2.Items(k).SubItems(1).Text)
                    Call writeCmd.ExecuteNonQuery()
                End Try
            End If
            ' For LOCAL SALES, the packingdetail row that matches carpet and order number takes
            ' the grid's rate (subitem 10) and size (subitem 6).
            If fi_type = "LOCAL SALES" Then
                Dim dele As Object = "update packingdetail set Rate=@rate,Size=@size where CarpetNo=@carpetno and OrderNo=@orderno"
                Dim delcm As New MySqlCommand(dele, con)
                delcm.Parameters.AddWithValue("@rate", ListView2.Items(k).SubItems(10).Text)
                delcm.Parameters.AddWithValue("@size", ListView2.Items(k).SubItems(6).Text)
                delcm.Parameters.AddWithValue("@carpetno", ListView2.Items(k).Text)
                delcm.Parameters.AddWithValue("@orderno", ListView2.Items(k).SubItems(1).Text)
                delcm.ExecuteNonQuery()

            End If
            ' On a LOCAL SALES receive, the packingdetail row just updated above is then removed.
            If fi_type = "LOCAL SALES" And CheckBox3.Checked = True Then
                Dim dele As Object = "delete from packingdetail where CarpetNo=@carpetno and OrderNo=@orderno"
                Dim delcm As New MySqlCommand(dele, con)
                delcm.Parameters.AddWithValue("@carpetno", ListView2.Items(k).Text)
                delcm.Parameters.AddWithValue("@orderno", ListView2.Items(k).SubItems(1).Text)
                delcm.ExecuteNonQuery()

            End If


        Next
        ' The message follows the same precedence except that receive is tested first. When only
        ' return is ticked, the final Else shows the return message.
        If CheckBox3.Checked = True Then
            MsgBox("Data Save SuccessFully", MsgBoxStyle.Information, "Saved")
        ElseIf CheckBox5.Checked = True Then
            MsgBox("Data Deleted SuccessFully", MsgBoxStyle.Information, "Deleted")
        Else
            MsgBox("Data Returne SuccessFully", MsgBoxStyle.Information, "Returne")
        End If
        ' Hides the panel and clears both grids and chkqntws, so the next batch starts empty.
        panelSendToRec.Visible = False
        ListView2.Items.Clear()
        listMainRec.Items.Clear()
        chkqntws.Checked = False
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub



    ''' <summary>
    ''' Runs on every key press in cmblenopt, not only Enter, and it writes into the last ListView1
    ''' row, which is taken to be the row being entered. An empty ListView1 makes the index -1.
    ''' </summary>
    Private Sub cmblenopt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmblenopt.KeyDown
        Dim kk As Double

        If cmblenopt.Visible = True Then
            If cmblenopt.Text = "" Then
                MsgBox("Please Select Length Type", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim ka As Integer = 0
        ka = ListView1.Items.Count - 1
        ' Size goes to subitem 6, txtRate1 to 8 and TextBox1 to 9. The length type is stored in 12
        ' only for BINDING; every other type gets "-".
        ListView1.Items(ka).SubItems(6).Text = TextBox3.Text

        ListView1.Items(ka).SubItems(8).Text = txtRate1.Text
        ListView1.Items(ka).SubItems(9).Text = TextBox1.Text
        If fi_type = "BINDING" Then
            ListView1.Items(ka).SubItems(12).Text = cmblenopt.Text
        Else
            ListView1.Items(ka).SubItems(12).Text = "-"
        End If

        Try
            Dim k As String
            Dim cnt As Integer = ListView1.Items.Count
            ' Looks up the inward rate for the row's quality (subitem 2), design (subitem 3) and
            ' the current finishing type. If(fi_type, "") sends an empty string when fi_type is
            ' Nothing; if several rows match, the last one wins.
            Dim sj As Object = "select ratein from finishingrate where qulty=@qulty and design=@design and fintype=@fintype"
            Dim rateCmd As New MySqlCommand(sj, con)
            rateCmd.Parameters.AddWithValue("@qulty", ListView1.Items(ka).SubItems(2).Text)
            rateCmd.Parameters.AddWithValue("@design", ListView1.Items(ka).SubItems(3).Text)
            rateCmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))
            Dim rateReader As MySqlDataReader = rateCmd.ExecuteReader
            While rateReader.Read
                k = rateReader.GetString(0)
            End While
            rateReader.Close()
            ' With a rate found, calculateArea sets cAREA from the size text and the rate. The
            ' area is stored with two decimals in subitem 7 and the rate in subitem 10; without a
            ' rate, both subitems keep their old text.
            If k <> Nothing Or k <> "" Then
                calculateArea(TextBox3.Text, k)
                ListView1.Items(cnt - 1).SubItems(7).Text = Format(cAREA, "0.00")
                ListView1.Items(cnt - 1).SubItems(10).Text = k
            End If
            kk = 0
            ' Adds subitem 7 of every row, with each text converted to Double. For example,
            ' "12.50" and "7.25" give 19.75, shown as "19.75". Non-numeric text throws, the empty
            ' Catch swallows it, and Label36 keeps its old value.
            For i As Integer = 0 To ListView1.Items.Count - 1
                kk = kk + ListView1.Items(i).SubItems(7).Text
            Next
            Label36.Text = Format(kk, "0.00")
        Catch ex As Exception

        End Try

        ' The length-type combo is visible only in some modes, and only then does sprat_len_bre
        ' run before focus moves to Button12.
        If cmblenopt.Visible = True Then
            sprat_len_bre()
        End If
        Button12.Focus()
    End Sub



    Private Sub cmblenopt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' ShowDialog blocks until FinishingBalance closes, so the Focus call runs only afterwards.
        Dim pe As New FinishingBalance
        pe.ShowDialog()
        pe.Focus()
    End Sub

    ''' <summary>
    ''' Closes this form, then shows a new finishingProcess modally.
    ''' </summary>
    Private Sub Button18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Dim fur As New finishingProcess
        fur.ShowDialog()
        fur.Focus()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The Enter handlers below chain focus through the entry fields: datIssuRec to cmbFinRec,
    ''' TextBox4 to TextBox2, dtp to datDue to cmbFinId, TextBox3 to txtRate1, TextBox1 to Button12
    ''' and Button12 to ComboBox1.
    ''' </summary>
    Private Sub datIssuRec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles datIssuRec.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbFinRec.Focus()
        End If
    End Sub

    Private Sub datIssuRec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datIssuRec.ValueChanged

    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shared by TextBox4, TextBox7 and TextBox8. It rejects only letters, so digits, punctuation,
    ''' spaces and control keys still get through.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress, TextBox7.KeyPress, TextBox8.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub dtp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtp.KeyDown
        If e.KeyCode = Keys.Enter Then
            datDue.Focus()
        End If

    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged

    End Sub

    Private Sub datDue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles datDue.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbFinId.Focus()
        End If
    End Sub

    Private Sub datDue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datDue.ValueChanged

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRate1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shared by TextBox3, ComboBox10 and ComboBox15. Only digits, '.', 'x' or 'X' and Backspace
    ''' pass, which allows size text such as "5.6x7.9"; spaces and minus signs are rejected.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress, ComboBox10.KeyPress, ComboBox15.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button12.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button12.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub Button15_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Fills the order-number, finishing-type and finisher-id combos from three distinct queries on
    ''' con, which must already be open. Each value goes into both Items and the autocomplete
    ''' source. Nothing is cleared first, so every call appends the full lists again.
    ''' </summary>
    Function lod_fin_data()
        Dim DES As New MySqlCommand
        Dim str As String
        str = "select distinct(osno) from ordersheet"
        DES = New MySqlCommand(str, con)


        Dim SD As MySqlDataReader = DES.ExecuteReader
        While SD.Read
            Call cmbodrno.Items.Add(SD.GetString(0))
            cmbodrno.AutoCompleteCustomSource.Add(SD.GetString(0))
        End While
        ' Each reader is closed before the next command runs, because con can hold only one open
        ' reader at a time.
        SD.Close()
        str = "select distinct(finishingname) from finishingtype"
        DES = New MySqlCommand(str, con)


        SD = DES.ExecuteReader
        While SD.Read
            Call cmbfntyp.Items.Add(SD.GetString(0))
            cmbfntyp.AutoCompleteCustomSource.Add(SD.GetString(0))
        End While
        SD.Close()
        str = "select distinct(fid) from finisher"
        DES = New MySqlCommand(str, con)


        SD = DES.ExecuteReader
        While SD.Read
            Call cmbid.Items.Add(SD.GetString(0))
            cmbid.AutoCompleteCustomSource.Add(SD.GetString(0))
        End While
        SD.Close()
        ' Once the lists are loaded, focus moves to ComboBox2.
        ComboBox2.Focus()

    End Function


End Class
