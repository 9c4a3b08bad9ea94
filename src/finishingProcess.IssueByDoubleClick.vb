' Adds a carpet to an issue list when a row of lishMain is double-clicked, then sets that row's
' area for some finishing types from the carpet's size text. show_to_issue_carpet_dclick runs
' first: it copies the selected row into ListView1, tags the stock source from listFin, and reads
' a size from MySQL into ksz. It then calls lookupSizeAndRate and calculateArea and totals column
' 7 into Label36. The handler then parses TextBox3, which the function filled from the carpet's
' subitem 5, and may overwrite column 7 of the last row. The fields dclick_indexes and idclick
' carry the current selection between the function's loops.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reused for the selections of both lishMain and listFin, so it holds whichever list was read
    ''' most recently.
    ''' </summary>
    Dim dclick_indexes As Windows.Forms.ListView.SelectedIndexCollection
    ''' <summary>
    ''' Used as the For Each variable, so after each loop it keeps the last selected index. Later
    ''' steps read it outside the loops.
    ''' </summary>
    Dim idclick As Integer

    ''' <summary>
    ''' When CheckBox2 is checked, the first double-click locks listFin, so later rows keep the
    ''' stock source already chosen.
    ''' </summary>
    Private Sub lishMain_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lishMain.MouseDoubleClick
        If CheckBox2.Checked = True Then
            listFin.Enabled = False
        End If
        ComboBox2.Text = ""
        ' The Boolean result is ignored, so parsing below runs even when no row was added, using
        ' whatever TextBox3 already holds.
        show_to_issue_carpet_dclick()

        ' A size with no x leaves a as Nothing, so a.Length throws and the empty Catch ends the
        ' handler with column 7 unchanged.
        Try
            If fi_type = "BINDING" Then
                Dim val As String
                val = (TextBox3.Text)
                Dim a As String = Nothing
                Dim b As String = Nothing
                ' Splits the size at the last x or X, for example "5.6x8.10" gives a="5.6" and
                ' b="8.10".
                For iter As Integer = 1 To (val.Length) Step 1
                    If Mid(val, iter, 1) = "x" Or Mid(val, iter, 1) = "X" Then
                        a = Mid(val, 1, iter - 1)
                        b = Mid(val, iter + 1, val.Length)

                    End If
                Next
                Dim cutszfact As Integer = 0

                Dim c As Decimal = Nothing
                Dim d As Decimal = Nothing
                Dim c_d As Decimal

                ' With chkcutsz checked, the digits after the dot choose a rounding of the whole
                ' part: 0–3 adds 0, 4–8 adds 0.5, 9–11 adds 1, and 12 or more leaves the whole
                ' part. For example, "5.6" gives 5.5 and "5.10" gives 6. Unchecked, d is the plain
                ' decimal 5.6.
                For i As Integer = 1 To (a.Length) Step 1

                    If Mid(a, i, 1) = "." Then
                        If chkcutsz.Checked = True Then

                            d = Mid(a, 1, i - 1)
                            cutszfact = Mid(a, i + 1, a.Length)
                            If cutszfact >= 0 And cutszfact <= 3 Then
                                d = (d + 0)
                            ElseIf cutszfact > 3 And cutszfact <= 8 Then
                                d = (d + 0.5)
                            ElseIf cutszfact > 8 And cutszfact < 12 Then
                                d = (d + 1)
                            End If
                            c_d = d
                        Else
                            d = a
                            c_d = a
                        End If
                    End If
                Next
                ' c is always 0 here because its loop runs later. This takes b as a plain number,
                ' and a too when a had no dot, and b's loop then overwrites c if b has one.
                c = b
                ' With no dot, d is still 0 here, so it takes a as a plain number, for example "5"
                ' gives 5. A whole part of 0 also lands here and uses the raw text.
                If d = 0 Then
                    d = a
                End If

                ' Rounds b into c by the same rule as a.
                For i As Integer = 1 To (b.Length) Step 1


                    If Mid(b, i, 1) = "." Then
                        If chkcutsz.Checked = True Then
                            c = Mid(b, 1, i - 1)
                            cutszfact = Mid(b, i + 1, b.Length)
                            If cutszfact >= 0 And cutszfact <= 3 Then
                                c = (c + 0)
                            ElseIf cutszfact > 3 And cutszfact <= 8 Then
                                c = (c + 0.5)
                            ElseIf cutszfact > 8 And cutszfact < 12 Then
                                c = (c + 1)
                            End If
                            c_d = c
                        Else
                            c = b
                            c_d = b
                        End If
                    End If
                Next


                ' String comparison in VB treats Nothing and "" alike, so this is true just when
                ' cmblenopt has text.
                If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                    Dim c1 As Decimal
                    Dim j As Integer
                    ' Writes to the last row, which is the carpet just added. An empty list gives
                    ' index -1, and the empty Catch ends the handler.
                    j = ListView1.Items.Count
                    ' "Length n" gives n×c, "Width n" gives n×d, and any other text gives the
                    ' perimeter 2d+2c. For example, d=5.5 and c=8 gives 27.
                    If cmblenopt.Text = "Length 1" Then
                        c1 = c
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Length 2" Then
                        c1 = (2 * c)
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Length 3" Then
                        c1 = (3 * c)
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Width 1" Then
                        c1 = d
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Width 2" Then
                        c1 = (2 * d)

                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Width 3" Then
                        c1 = (3 * d)
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    Else
                        c1 = ((2 * d) + (2 * c))

                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    End If

                End If

            ElseIf fi_type = "KHATTI" Or fi_type = "CHARA" Or fi_type = "CHUNAN" Then
                Dim val As String
                val = (TextBox3.Text)
                Dim a As String = Nothing
                Dim b As String = Nothing

                For iter As Integer = 1 To (val.Length) Step 1
                    If Mid(val, iter, 1) = "x" Or Mid(val, iter, 1) = "X" Then
                        a = Mid(val, 1, iter - 1)
                        b = Mid(val, iter + 1, val.Length)

                    End If
                Next
                Dim cutszfact As Integer = 0
                Dim c As Decimal = Nothing
                Dim d As Decimal = Nothing
                Dim c_d As Decimal

                For i As Integer = 1 To (a.Length) Step 1

                    If Mid(a, i, 1) = "." Then

                        If chkcutsz.Checked = True Then

                            d = Mid(a, 1, i - 1)
                            cutszfact = Mid(a, i + 1, a.Length)
                            If cutszfact >= 1 And cutszfact <= 3 Then
                                d = (d + 0)
                            ElseIf cutszfact > 3 And cutszfact <= 8 Then
                                d = (d + 0.5)
                            ElseIf cutszfact > 8 And cutszfact < 12 Then
                                d = (d + 1)
                            End If
                            c_d = d
                        Else
                            d = a
                            c_d = a
                        End If
                    End If
                Next
                c = b
                If d = 0 Then
                    d = a
                End If

                For i As Integer = 1 To (b.Length) Step 1


                    If Mid(b, i, 1) = "." Then
                        If chkcutsz.Checked = True Then
                            c = Mid(b, 1, i - 1)
                            cutszfact = Mid(b, i + 1, b.Length)
                            If cutszfact >= 1 And cutszfact <= 3 Then
                                c = (c + 0)
                            ElseIf cutszfact > 3 And cutszfact <= 8 Then
                                c = (c + 0.5)
                            ElseIf cutszfact > 8 And cutszfact < 12 Then
                                c = (c + 1)
                            End If
                            c_d = c
                        Else
                            c = b
                            c_d = b
                        End If
                    End If
                Next


                If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                    Dim c1 As Decimal
                    Dim j As Integer
                    j = ListView1.Items.Count
                    If cmblenopt.Text = "Length 1" Then
                        c1 = c
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Length 2" Then
                        c1 = (2 * c)

                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Length 3" Then
                        c1 = (3 * c)
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Width 1" Then
                        c1 = d
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Width 2" Then
                        c1 = (2 * d)
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    ElseIf cmblenopt.Text = "Width 3" Then
                        c1 = (3 * d)
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    Else
                        c1 = ((2 * d) + (2 * c))
                        ListView1.Items.Item(j - 1).SubItems(7).Text = c1
                    End If


                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Checks are skipped when CheckBox2 is checked. The function leaves early on a missing type, a
    ''' missing finisher or a duplicate carpet. Any exception is shown in a message, and a partial
    ''' row can remain.
    ''' </summary>
    Function show_to_issue_carpet_dclick() As Boolean
        ' With CheckBox2 unchecked, a finishing type and a finisher must both be chosen first.
        If CheckBox2.Checked = False Then
            If fi_type = Nothing Or fi_type = "" Then
                MsgBox("Please Select Finishing Type.", vbOKOnly + vbInformation)
                Return False
            End If
            If cmbFinId.Text = Nothing Or cmbFinId.Text = "" Then
                MsgBox("Please Select Finisher Id.", vbOKOnly + vbInformation)
                Return False
            End If
        End If
        Try
            ' With nothing issued yet, the loop only leaves idclick at the last selected index of
            ' lishMain.
            If ListView1.Items.Count = 0 Then
                dclick_indexes = lishMain.SelectedIndices
                For Each idclick In dclick_indexes

                Next
            Else
                ' Compares every selected carpet's text with every issued row. A match exits with
                ' the default False.
                For i = 0 To ListView1.Items.Count - 1
                    dclick_indexes = lishMain.SelectedIndices
                    For Each idclick In dclick_indexes
                        If lishMain.Items(idclick).Selected = True Then
                            If lishMain.Items(idclick).Text = ListView1.Items.Item(i).Text Then
                                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                                Exit Function
                            End If
                        End If

                    Next

                Next

            End If
            ' The count before Add is the index the new row receives.
            iissue = ListView1.Items.Count
            Label31.Text = ""
            If lishMain.Items(idclick).Selected = True Then


                ' Builds the new row's columns: 0–4 are copied from the source. Columns 5 and 6
                ' both hold source 5, and 6 is replaced later by ksz. Columns 7 (area) and 8
                ' (rate) start at "0.00", 9 is source 7, and 10 is source 8, which is read back as
                ' the unit. Column 11 is the stock key, 12 is "-", and 13 is source 9.
                ListView1.Items.Add(lishMain.Items(idclick).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(1).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(2).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(3).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(4).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(5).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(5).Text)
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(7).Text)
                If CheckBox2.Checked = False Then
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(8).Text)
                Else
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(8).Text)
                End If

                ListView1.Items(iissue).SubItems.Add("")
                ListView1.Items(iissue).SubItems.Add("-")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems.Item(9).Text)
                totalcount = totalcount + 1
                Label31.Text = totalcount
                ' The size text put here is what the double-click handler parses after this
                ' function returns.
                TextBox3.Text = lishMain.Items(idclick).SubItems.Item(5).Text
                TextBox1.Text = lishMain.Items(idclick).SubItems.Item(7).Text
                txtRate1.Text = "0.00"
                ComboBox1.Text = lishMain.Items(idclick).SubItems.Item(0).Text

            End If


            ' Maps the listFin caption to a stock key in column 11. An unknown or missing
            ' selection leaves it "". If no row was added, iissue is past the end, and the MsgBox
            ' handler reports it.
            dclick_indexes = listFin.SelectedIndices
            For Each idclick In dclick_indexes

                If listFin.Items(idclick).Text = "Raw Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "rawstock"

                ElseIf listFin.Items(idclick).Text = "Finished Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "finishedstock"
                ElseIf listFin.Items(idclick).Text = "Temp Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "tempstock"
                ElseIf listFin.Items(idclick).Text = "Finishing Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "finishingstock"
                End If

            Next


            Dim unit As String = ""
            Dim query As String
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader


            ' Taken after the Add, so i_q - 1 is the new row.
            Dim i_q As Integer = ListView1.Items.Count

            dclick_indexes = lishMain.SelectedIndices
            For Each idclick In dclick_indexes

                ' FinsgRat chooses the finishingrate table, and chkqlt then matches on quality and
                ' type only. The @design parameter is still added, and that query never uses it.
                If FinsgRat.Checked = True Then
                    If chkqlt.Checked = True Then
                        query = "select * from finishingrate where qulty=@quality and fintype=@fintype "
                    Else
                        query = "select * from finishingrate where qulty=@quality and design=@design and fintype=@fintype "
                    End If
                Else
                    query = "select * from finisherrate where quality=@quality and design=@design and fintype=@fintype "
                End If

                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@quality", lishMain.Items(idclick).SubItems.Item(2).Text)
                cmd.Parameters.AddWithValue("@design", lishMain.Items(idclick).SubItems.Item(3).Text)
                cmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                rd = cmd.ExecuteReader
                Try
                While rd.Read
                    If CheckBox2.Checked = False Then
                        unit = lishMain.Items(idclick).SubItems.Item(8).Text
                        ' When several rows match, the last one read sets ksz. When none match,
                        ' ksz keeps its value from the previous double-click.
                        ksz = rd.GetString(4)
                    Else
                        unit = lishMain.Items(idclick).SubItems.Item(8).Text
                        ksz = rd.GetString(4)
                    End If

                End While
                Finally
                    ' The reader is closed before the next ExecuteReader, because MySQL
                    ' Connector/NET allows one open reader per connection.
                    rd.Close()
                End Try
            Next
            lookupSizeAndRate()


            ' txtRate1 was reset to 0.00 when the row was added, so subitem 8 holds whatever it
            ' reads after lookupSizeAndRate().
            ListView1.Items.Item(i_q - 1).SubItems(8).Text = txtRate1.Text

            ' Column 7 is filled from cAREA after calculateArea runs with the size in column 6 and
            ' the trimmed unit from column 10.
            cAREA = 0

            ' As with cmblenopt, this is true just when ksz has text.
            If ksz <> Nothing Or ksz <> "" Then
                ListView1.Items(i_q - 1).SubItems(6).Text = ksz
                unit = ListView1.Items(i_q - 1).SubItems(10).Text
                unit = unit.Trim()
                calculateArea(ListView1.Items(i_q - 1).SubItems(6).Text, unit)
                ListView1.Items(i_q - 1).SubItems(7).Text = Format(cAREA, "0.00")
            End If

            ' Sums column 7 over all issued rows, for example 12.50 and 27.00 give 39.50. This
            ' runs before the handler may rewrite column 7 for the size-based types. Any text that
            ' is not a number throws and is shown by the MsgBox.
            Dim totl As Double = 0.0
            For i = 0 To ListView1.Items.Count - 1

                totl = totl + ListView1.Items(i).SubItems(7).Text

            Next
            Label36.Text = Format(totl, "0.00")
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical)
        End Try
    End Function
End Class
