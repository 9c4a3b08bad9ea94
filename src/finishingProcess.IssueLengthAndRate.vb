' Issues carpets to a finishing step on a form and prices the work. A carpet picked in ComboBox1
' is copied from lishMain into ListView1. issue_fin turns the "WxL" size in TextBox3 into a
' chargeable length for the newest row. The Button12/Button42 handler then writes size, rate and
' unit onto that row, saves the rate through sav_fin_rate and totals column 7. Every step works on
' whatever row of ListView1 is last, the shared fi_type picks both the size rule and the rate key,
' and rates are kept in the MySQL tables finishingrate and finisherrate through the shared
' connection con.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Button13 As System.Windows.Forms.Button

    ''' <summary>
    ''' Running count of carpets that show_to_issue_carpet has added to ListView1, shown in Label31.
    ''' </summary>
    Dim totalcount As Integer

    ''' <summary>
    ''' Works out the chargeable length for the last row of ListView1 from the "WxL" size in
    ''' TextBox3, and writes it to sub-item 7 of that row. ListView1 must hold at least one row when
    ''' cmblenopt has a value.
    ''' </summary>
    Function issue_fin()

        ksz = ""
        ' When CheckBox2 is ticked, listFin and btnIssue are disabled before fin_issue runs, so
        ' they stay disabled even when fin_issue fails below.
        If CheckBox2.Checked = True Then
            Me.listFin.Enabled = False
            Me.btnIssue.Enabled = False
        End If

        ' A False result from fin_issue ends the call at once, so ListView1 is not touched and
        ' TextBox3 does not get focus.
        If fin_issue() = False Then
            Exit Function
        End If

        If fi_type = "BINDING" Then
            Dim sizeText, widthText, lengthText As String
            sizeText = TextBox3.Text
            Dim i As Integer
            ' The loop does not stop at the first match, so the last "x" or "X" splits the text.
            ' For example, "5.6x8.2" gives widthText "5.6" and lengthText "8.2".
            For i = 1 To sizeText.Length
                If Mid(sizeText, i, 1) = "x" Or Mid(sizeText, i, 1) = "X" Then
                    widthText = Mid(sizeText, 1, i - 1)
                    lengthText = Mid(sizeText, i + 1, sizeText.Length)
                End If
            Next
            Dim f1 As Decimal
            Dim n1, n2 As Decimal
            Dim cen As Integer
            Dim j As Integer

            cen = 0
            ' A width without a dot never enters the inner block, so n1 stays 0 and is filled in
            ' by the fallback below.
            For j = 1 To widthText.Length

                If Mid(widthText, j, 1) = "." Then

                    If chkcutsz.Checked = True Then
                        n1 = CDec(Mid(widthText, 1, j - 1))
                        ' cen is every digit after the dot read as one whole number, so "5.10"
                        ' gives 10, not 1. For example, "5.2" becomes 5.25, "5.6" becomes 5.5 and
                        ' "5.10" becomes 6. A cen of 12 or more matches no range and leaves only
                        ' the whole part, 5.
                        cen = Mid(widthText, j + 1, widthText.Length)
                        If (cen >= 0 And cen <= 3) Then

                            n1 += 0.25
                            n2 = n1 + 0.25
                        ElseIf (cen > 3 And cen <= 8) Then

                            n1 = n1 + 0.5
                            n2 = n1 + 0.5
                        ElseIf (cen > 8 And cen < 12) Then

                            n1 = n1 + 1
                            n2 = n1 + 1
                        End If
                    Else
                        ' Without chkcutsz the width is taken as typed, so "5.6" stays 5.6.
                        n1 = widthText
                        n2 = widthText
                    End If
                End If
            Next
            ' f1 is still 0 here, so this only tests n1. It catches a width with no dot, and then
            ' both sides fall back to the raw texts.
            If f1 = 0 And n1 = 0 Then
                f1 = lengthText
                n1 = widthText
            End If

            ' The length text follows the same rounding rules, and the result goes into f1.
            For j = 1 To lengthText.Length

                If Mid(lengthText, j, 1) = "." Then

                    If chkcutsz.Checked = True Then
                        f1 = CDec(Mid(lengthText, 1, j - 1))
                        cen = Mid(lengthText, j + 1, lengthText.Length)
                        If (cen >= 0 And cen <= 3) Then

                            f1 += 0.25
                            n2 = f1 + 0.25
                        ElseIf (cen > 3 And cen <= 8) Then

                            f1 = f1 + 0.5
                            n2 = f1 + 0.5
                        ElseIf (cen > 8 And cen < 12) Then

                            f1 = f1 + 1
                            n2 = f1 + 1
                        End If
                    Else
                        f1 = lengthText
                        n2 = lengthText
                    End If
                End If
            Next
            ' A length with no dot leaves f1 at 0, unless the width fallback above already set it,
            ' so the raw length text is used. For example, "5.6x8" gives f1 = 8.
            If f1 = 0 Then
                f1 = lengthText
            End If

            ' In VB a string compared with Nothing counts as "", so this block runs only when
            ' cmblenopt has some text.
            If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                Dim ival As Integer
                Dim tarea As Decimal
                ' Because ival is the row count, ival - 1 is the last row, the one just issued.
                ival = Me.ListView1.Items.Count
                If cmblenopt.Text = "Length 1" Then
                    tarea = f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Length 2" Then
                    tarea = 2 * f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Length 3" Then
                    tarea = 3 * f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Width 1" Then
                    tarea = n1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Width 2" Then
                    tarea = 2 * n1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Width 3" Then
                    tarea = 3 * n1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)

                Else
                    ' Any other text gives the perimeter. With "5.6x8.2" and chkcutsz ticked, n1 =
                    ' 5.5 and f1 = 8.25, so 2 × 5.5 + 2 × 8.25 = 27.5 is written.
                    tarea = 2 * n1 + 2 * f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                End If

            End If
        ElseIf fi_type = "KHATTI" Or fi_type = "CHARA" Or fi_type = "CHUNAN" Then
            ' These types split and round the size in the same way as BINDING and use the same
            ' length options, so they give the same values for f1 and n1.
            Dim sizeText, widthText, lengthText As String
            sizeText = TextBox3.Text
            Dim i As Integer
            For i = 1 To sizeText.Length
                If Mid(sizeText, i, 1) = "x" Or Mid(sizeText, i, 1) = "X" Then
                    widthText = Mid(sizeText, 1, i - 1)
                    lengthText = Mid(sizeText, i + 1, sizeText.Length)
                End If
            Next
            Dim f1 As Decimal
            Dim n1, n2 As Decimal
            Dim cen As Integer
            Dim j As Integer

            cen = 0
            For j = 1 To widthText.Length

                If Mid(widthText, j, 1) = "." Then

                    If chkcutsz.Checked = True Then
                        n1 = CDec(Mid(widthText, 1, j - 1))
                        cen = Mid(widthText, j + 1, widthText.Length)
                        If (cen >= 0 And cen <= 3) Then

                            n1 += 0.25
                            n2 = n1 + 0.25
                        ElseIf (cen > 3 And cen <= 8) Then

                            n1 = n1 + 0.5
                            n2 = n1 + 0.5
                        ElseIf (cen > 8 And cen < 12) Then

                            n1 = n1 + 1
                            n2 = n1 + 1
                        End If
                    Else
                        n1 = widthText
                        n2 = widthText
                    End If
                End If
            Next
            If f1 = 0 And n1 = 0 Then
                f1 = lengthText
                n1 = widthText
            End If

            For j = 1 To lengthText.Length

                If Mid(lengthText, j, 1) = "." Then

                    If chkcutsz.Checked = True Then
                        f1 = CDec(Mid(lengthText, 1, j - 1))
                        cen = Mid(lengthText, j + 1, lengthText.Length)
                        If (cen >= 0 And cen <= 3) Then

                            f1 += 0.25
                        ElseIf (cen > 3 And cen <= 8) Then

                            f1 += 0.5
                        ElseIf (cen > 8 And cen < 12) Then

                            f1 += 1
                        End If
                    Else
                        f1 = lengthText
                        n2 = lengthText
                    End If
                End If
            Next
            If f1 = 0 Then
                f1 = lengthText
            End If

            If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                Dim ival As Integer
                Dim tarea As Decimal
                ival = Me.ListView1.Items.Count
                If cmblenopt.Text = "Length 1" Then
                    tarea = f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Length 2" Then
                    tarea = 2 * f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Length 3" Then
                    tarea = 3 * f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Width 1" Then
                    tarea = n1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Width 2" Then
                    tarea = 2 * n1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                ElseIf cmblenopt.Text = "Width 3" Then
                    tarea = 3 * n1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                Else
                    tarea = 2 * n1 + 2 * f1
                    Me.ListView1.Items(ival - 1).SubItems(7).Text = CStr(tarea)
                End If

            End If

        End If
        ' TextBox3 gets focus again for the next size, whatever fi_type is.
        TextBox3.Focus()

    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the carpet named in ComboBox1 from lishMain into ListView1, unless ListView1 already
    ''' holds it. Any exception is swallowed.
    ''' </summary>
    Function show_to_issue_carpet() As Boolean
        Try

            ' A carpet that is already in ListView1 triggers a message, and Exit Try skips the
            ' whole copy step.
            For kk As Integer = 0 To Me.ListView1.Items.Count - 1
                If ComboBox1.Text = Me.ListView1.Items(kk).Text Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    Exit Try
                End If
            Next
            ' Items.Add appends, so the current count is the index the new row will have.
            iissue = Me.ListView1.Items.Count
            For Jj As Integer = 0 To Me.lishMain.Items.Count - 1
                If ComboBox1.Text = Me.lishMain.Items(Jj).Text Then
                    Me.ListView1.Items.Add(Me.lishMain.Items(Jj).Text)
                    ' Sub-items 1 to 8 of the lishMain row are copied in order, so the two lists
                    ' share the same column layout up to column 8.
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(1).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(2).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(3).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(4).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(5).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(6).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(7).Text)
                    Me.ListView1.Items.Item(iissue).SubItems.Add(Me.lishMain.Items(Jj).SubItems(8).Text)
                    ' The counter goes up once for each lishMain row that matches the text.
                    totalcount = totalcount + 1
                    Label31.Text = totalcount
                End If

            Next

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Saves txtRate1 as the rate for the quality, design and fi_type of the last ListView1 row,
    ''' but only when no matching rate exists yet. FinsgRat selects the general finishingrate table,
    ''' and FinsrRat selects the finisherrate table for the finisher in cmbFinId. Errors at any step
    ''' are swallowed.
    ''' </summary>
    Function sav_fin_rate()
        Dim finrat As String = 0
        Dim sqli As String
        Dim s2, s3, ks As String
        Dim s1 As String
        Dim cl, cw, i As String
        Try
            ' The unit in sub-item 10 is trimmed and shortened to one letter. Text that matches
            ' none of the names is stored trimmed but otherwise as it is.
            ks = ListView1.Items(ListView1.Items.Count - 1).SubItems(10).Text
            ks = Trim(ks)
            If ks = "Meter" Or ks = "M" Then
                ks = "M"
            ElseIf ks = "Feet" Or ks = "F" Then
                ks = "F"
            ElseIf ks = "Yard" Or ks = "Y" Then
                ks = "Y"
            ElseIf ks = "Peice" Or ks = "P" Then
                ks = "P"
            End If

            s2 = 0
            i = ""
            s3 = 0
            Dim rid As String = 0
            ' Sub-items 2 and 3 hold the quality and design that the rate is keyed on.
            s2 = ListView1.Items(ListView1.Items.Count - 1).SubItems(2).Text
            s3 = ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text

            ' The whole table is scanned, and a row is added only when no matching row
            ' exists. This keeps one rate per combination.
            If FinsgRat.Checked = True Then
                sqli = "select * from finishingrate "
                Dim cmd = New MySqlCommand(sqli, con)
                ' Rows are compared in code, not in the query's WHERE clause.
                Dim reader As MySqlDataReader = cmd.ExecuteReader
                While reader.Read()

                    cl = reader.GetString(1)
                    cw = reader.GetString(2)
                    i = reader.GetString(0)

                    ' Columns 1, 2 and 0 match the qulty, design and fintype positions used by the
                    ' insert below.
                    If cl = s2 And cw = s3 And i = fi_type Then
                        finrat = 1
                        Exit While
                    End If
                End While
                ' The reader must be closed before the insert, because Connector/NET allows only
                ' one open reader per connection.
                reader.Close()
            Else
                sqli = "select * from finisherrate "
                Dim cmd = New MySqlCommand(sqli, con)
                Dim reader As MySqlDataReader = cmd.ExecuteReader
                While reader.Read()

                    cl = reader.GetString(1)
                    cw = reader.GetString(2)

                    Try
                        ' If column 5 cannot be read as a string, i is cleared for this row.
                        i = reader.GetString(5)
                    Catch ex As Exception
                        i = ""
                    End Try

                    ' Quality, design and type are compared here, together with the finisher id
                    ' in column 0.
                    If cl = s2 And cw = s3 And i = fi_type And reader.GetValue(0).ToString() = cmbFinId.Text Then
                        ' rid is only set by this finisherrate scan, which runs only when FinsgRat
                        ' is not checked.
                        rid = 1
                        Exit While
                    End If
                End While
                reader.Close()
            End If
            ' The insert has no column list, so the parameter order must match the order of the
            ' table's columns.
            If finrat = 0 And FinsgRat.Checked = True Then
                Try
                    s1 = "insert into finishingrate values(@fintype,@qulty,@design,@unit,@rate)"
                    Dim cmd2 = New MySqlCommand(s1, con)
                    cmd2.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                    cmd2.Parameters.AddWithValue("@qulty", s2)
                    cmd2.Parameters.AddWithValue("@design", s3)
                    cmd2.Parameters.AddWithValue("@unit", ks)
                    ' The rate is stored as the raw text of txtRate1.
                    cmd2.Parameters.AddWithValue("@rate", txtRate1.Text)
                    cmd2.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If

            ' When FinsgRat is also checked, the finisherrate scan above is skipped and rid stays
            ' 0, so this insert runs without a lookup.
            If rid = 0 And FinsrRat.Checked = True Then
                Try
                    s1 = "insert into finisherrate values(@finid,@qulty,@design,@rate,@unit,@fintype)"
                    Dim cmd2 = New MySqlCommand(s1, con)
                    cmd2.Parameters.AddWithValue("@finid", cmbFinId.Text)
                    cmd2.Parameters.AddWithValue("@qulty", s2)
                    cmd2.Parameters.AddWithValue("@design", s3)
                    cmd2.Parameters.AddWithValue("@rate", txtRate1.Text)
                    cmd2.Parameters.AddWithValue("@unit", ks)
                    cmd2.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                    cmd2.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Both Button12 and Button42 run this handler. It finishes the newest ListView1 row, saves its
    ''' rate and recomputes the total in Label36.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click, Button42.Click
        Dim as1 As String
        If RadioButton7.Checked = True Then
            fill_rate = Nothing
            rate_found = False
            Dim qnty As Integer = 0
            ' If TryParse fails, qnty stays 0, so text that is not a number is rejected like zero.
            ' A qnty of 5 with only 3 rows in lishMain is rejected by the next check.
            Integer.TryParse(TextBox7.Text, qnty)
            If qnty <= 0 Then
                MsgBox("Check qnty")
                Exit Sub
            End If
            Dim incr As Integer
            incr = Me.lishMain.Items.Count
            If qnty > incr Then
                MsgBox("Qnty is greater than the list qnty")
                Exit Sub
            End If

            fill_list()

        End If

        If cmblenopt.Visible = True Then
            If cmblenopt.Text = "" Then
                MsgBox("Please Select Length Type", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' sav_fin_rate runs before the row is updated, so it reads sub-items 2, 3 and 10 as they
        ' are at this point.
        sav_fin_rate()

        Dim qnj As Integer

        qnj = 0
        Try
            ' On an empty ListView1, qnj becomes -1 and the indexing throws. The catch swallows
            ' it, and the check below then leaves the handler.
            qnj = Me.ListView1.Items.Count - 1
            Me.ListView1.Items(qnj).SubItems(6).Text = Me.TextBox3.Text
            Me.ListView1.Items(qnj).SubItems(8).Text = Me.txtRate1.Text
            Me.ListView1.Items(qnj).SubItems(9).Text = Me.TextBox1.Text
        Catch ex As Exception
        End Try
        If qnj < 0 Then
            Exit Sub
        End If
        ' Sub-item 12 holds the length option for the types that use one, and "P" for the other
        ' types.
        If fi_type = "BINDING" Then
            Me.ListView1.Items(qnj).SubItems(12).Text = Me.cmblenopt.Text
        ElseIf fi_type = "KHATTI" Or fi_type = "CHARA" Or fi_type = "CHUNAN" Then
            Me.ListView1.Items(qnj).SubItems(12).Text = Me.cmblenopt.Text
        ElseIf fi_type = "THOKAI" Then
            ' THOKAI and REPAIR take their area from Txtarea and return early, so Label36 and
            ' sprat_len_bre are not updated for them.
            ListView1.Items(qnj).SubItems(7).Text = Me.Txtarea.Text

            Exit Sub
        ElseIf fi_type = "REPAIR" Then

            ListView1.Items(qnj).SubItems(7).Text = Me.Txtarea.Text
            Exit Sub
        Else
            Me.ListView1.Items(qnj).SubItems(12).Text = "P"
        End If

        Try
            Dim keyid As Integer

            keyid = ListView1.Items.Count
            Dim lsql As String
            lsql = "select ratein from finishingrate where qulty=@qulty and design=@design and fintype=@fintype "
            Dim lcmd = New MySqlCommand(lsql, con)
            lcmd.Parameters.AddWithValue("@qulty", ListView1.Items(qnj).SubItems(2).Text)
            lcmd.Parameters.AddWithValue("@design", ListView1.Items(qnj).SubItems(3).Text)
            lcmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))
            Dim lread As MySqlDataReader = lcmd.ExecuteReader

            While lread.Read()

            End While
            lread.Close()

            If as1 <> Nothing Or as1 <> "" Then
                ListView1.Items(keyid - 1).SubItems(7).Text = Format(cAREA, "0.00")
            End If
            Dim k1 As Double = 0

            ' Sub-item 7 of every row is summed. A value that is not numeric is skipped.
            For i As Integer = 0 To ListView1.Items.Count - 1
                Dim cellVal As Double
                If Double.TryParse(ListView1.Items(i).SubItems(7).Text, cellVal) Then
                    k1 += cellVal
                End If
            Next
            ' The sum is shown with two decimals. For example, rows with 27.5, 12 and "abc" show
            ' "39.50".
            Me.Label36.Text = Format(k1, "0.00")
        Catch ex As Exception

        End Try

        If cmblenopt.Visible = True Then
            ' sprat_len_bre runs only while the length-option box is visible, which is the same
            ' condition that made its selection required above.
            sprat_len_bre()
        End If

        ComboBox1.Focus()

    End Sub

    ''' <summary>
    ''' Calls remove_list, then disables Button13.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        remove_list()
        Button13.Enabled = False
    End Sub

End Class
