' Moves carpet rows from source lists into an issue grid and a receive grid for a finishing
' process. fill_list takes rows from the top of lishMain into ListView1 and reads a finishing rate
' over the shared MySQL connection con. It then fills size, area and rate from ksz, cAREA and rt
' after lookupSizeAndRate and calculateArea. For BINDING, KHATTI, CHARA and CHUNAN it replaces the
' area with a length or perimeter parsed from the size text. On the receive side a double-click on
' listMainRec fills header fields and calls load_data, and show_to_rec_carpet_dclick copies the
' selected row into ListView2, with the form field fi_type read and written by both sides.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level loop variable that the For Each loops below assign directly, so after a loop it
    ''' keeps the last index visited. show_to_rec_carpet_dclick reads it after its loops to pick the
    ''' row to copy, and with nothing selected a loop leaves its earlier value in place.
    ''' </summary>
    Dim i_rec_dclick As Integer
    ''' <summary>
    ''' Moves up to TextBox7's count of rows off the top of lishMain into ListView1, one row per
    ''' pass. idclick is set to 0 and each pass removes the row it used, so index 0 is always the
    ''' next row. A duplicate carpet number or any error in the lookup stage stops the whole batch
    ''' at the last label and leaves that row in lishMain.
    ''' </summary>
    Function fill_list()

        ' With CheckBox2 ticked the finishing type and finisher id are not required, and any rate
        ' read later is forced to "0".
        If CheckBox2.Checked = False Then

            If fi_type = vbNullString Or fi_type = "" Then
                MsgBox("Please Select Finishing Type.", vbInformation)
                GoTo last
            End If
            If cmbFinId.Text = vbNullString Or cmbFinId.Text = "" Then
                MsgBox("Please Select Finisher Id.", vbInformation)
                GoTo last
            End If
        End If

        idclick = 0
        ' TextBox7.Text is converted to an integer implicitly; a value of 3 gives passes 0 to 2,
        ' ending early once lishMain is empty.
        For iddclick As Integer = 0 To TextBox7.Text - 1
            If lishMain.Items.Count = 0 Then Exit For

            Try

                ' Compares only the first column, the carpet number, against every row already in
                ' ListView1.
                For index As Integer = 0 To ListView1.Items.Count - 1
                    If lishMain.Items(idclick).Text = ListView1.Items(index).Text Then
                        MsgBox("This Carpet already selected !", vbExclamation, "Selection Error")
                        GoTo last
                    End If
                Next
                ' Read before the Add, so iissue is the index the new row will take.
                iissue = ListView1.Items.Count
                Label31.Text = ""
                ' New row columns: 0 to 5 copy source columns 0 to 5, 6 repeats source column 5
                ' until a size replaces it, 7 and 8 start at 0.00 for area and rate, 9 and 10 take
                ' source columns 7 and 8, 11 holds the stock kind, 12 is a dash and 13 takes
                ' source column 9.
                ListView1.Items.Add(lishMain.Items(idclick).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(1).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(2).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(3).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(4).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(5).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(5).Text)
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(7).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(8).Text)
                ListView1.Items(iissue).SubItems.Add("")
                ListView1.Items(iissue).SubItems.Add("-")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(9).Text)
                totalcount = totalcount + 1
                Label31.Text = totalcount
                ' TextBox3 receives the size text that the BINDING and KHATTI branches below split
                ' and round.
                TextBox3.Text = lishMain.Items(idclick).SubItems(5).Text
                TextBox1.Text = lishMain.Items(idclick).SubItems(7).Text
                txtRate1.Text = "0.00"
                ComboBox1.Text = lishMain.Items(idclick).SubItems(0).Text
                dclick_indexes = listFin.SelectedIndices
                ' Maps the selected listFin entry to the stock key in column 11; with several
                ' selected the last match wins, and any other text leaves the column empty.
                For Each index As Integer In dclick_indexes
                    If listFin.Items(index).Text = "Raw Stock" Then
                        ListView1.Items(iissue).SubItems(11).Text = "rawstock"
                    ElseIf listFin.Items(index).Text = "Finished Stock" Then
                        ListView1.Items(iissue).SubItems(11).Text = "finishedstock"
                    ElseIf listFin.Items(index).Text = "Temp Stock" Then
                        ListView1.Items(iissue).SubItems(11).Text = "tempstock"
                    End If
                Next
                Dim area_amount As String = ""
                Dim k As Integer = ListView1.Items.Count
                dclick_indexes = lishMain.SelectedIndices
                Dim storedrate As String
                ' FinsrRat picks finisherrate keyed on quality, design and type; otherwise
                ' finishingrate is used, and chkqlt drops design from that key. All three
                ' parameters are added whichever text is chosen.
                If FinsrRat.Checked = True Then
                    storedrate = "select * from finisherrate where quality=@quality and design=@design and fintype=@fintype "
                Else
                    If chkqlt.Checked = True Then
                        storedrate = "select * from finishingrate where qulty=@quality and fintype=@fintype "
                    Else
                        storedrate = "select * from finishingrate where qulty=@quality and design=@design and fintype=@fintype "
                    End If
                End If

                Dim cmd As New MySqlCommand(storedrate, con)
                cmd.Parameters.AddWithValue("@quality", lishMain.Items(idclick).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@design", lishMain.Items(idclick).SubItems(3).Text)
                ' A Nothing fi_type is sent as an empty string.
                cmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                Dim drs As MySqlDataReader = cmd.ExecuteReader
                Dim finrate As String
                While drs.Read
                    ' An error on one row, such as a null in column 4 making GetString throw, is
                    ' swallowed so the remaining rows are still read.
                    Try
                        If CheckBox2.Checked = True Then
                            finrate = "0"
                        Else
                            finrate = drs.GetString(4)
                            ListView1.Items(iissue).SubItems(7).Text = cAREA

                        End If
                    Catch ex As Exception
                    End Try
                End While
                ' Closed before lookupSizeAndRate runs, since a MySQL connection can have only one
                ' open reader at a time.
                drs.Close()
                ' The steps after this call read ksz and rt, and cAREA once calculateArea has run.
                lookupSizeAndRate()

                ' True whenever ksz is non-empty, because VB compares Nothing and an empty string
                ' as equal. The size then replaces column 6, and calculateArea works from it and
                ' column 10 to give cAREA for column 7.
                If ksz <> vbNullString Or ksz <> "" Then
                    ListView1.Items(iissue).SubItems(6).Text = ksz
                    If area_amount = vbNullString Or area_amount = "" Then
                        calculateArea(ListView1.Items(iissue).SubItems(6).Text, ListView1.Items(iissue).SubItems(10).Text)
                    Else
                        calculateArea(ListView1.Items(iissue).SubItems(6).Text, ListView1.Items(iissue).SubItems(10).Text)
                    End If
                    ListView1.Items(iissue).SubItems(7).Text = cAREA
                End If
                ' k - 1 is the row just added, the same as iissue; a zero rt leaves the 0.00
                ' placeholder in column 8.
                If rt <> 0 Then
                    ListView1.Items(k - 1).SubItems(8).Text = rt
                End If
                Dim total As Double = 0

                ' Sums column 7 of every issued row into Label36; a non-numeric cell throws and is
                ' reported by the Catch below.
                For indexh As Integer = 0 To ListView1.Items.Count - 1

                    total = total + ListView1.Items(indexh).SubItems(7).Text

                Next

                Label36.Text = Format(total, "0.00")
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation)
                GoTo last
            End Try

            ' The size text, such as 5.6x8.2, is split at the x or X: xsz is the part before it
            ' and ysz the part after, and with several x's the last one decides.
            If fi_type = "BINDING" Then
                Dim sizeText As String = TextBox3.Text

                Dim xsz, ysz As String
                For charindex As Integer = 1 To sizeText.Length
                    If Mid(sizeText, charindex, 1) = "x" Or Mid(sizeText, charindex, 1) = "X" Then
                        xsz = Mid(sizeText, 1, charindex - 1)
                        ysz = Mid(sizeText, charindex + 1, sizeText.Length)
                    End If
                Next
                Dim a, b As Decimal
                Dim c As Integer = 0
                ' The part after a dot is read as a whole number and rounded onto the integer
                ' part: 0 to 3 adds nothing, 4 to 8 adds 0.5, 9 to 11 adds 1, and 12 or more adds
                ' nothing. So 5.6 becomes 5.5 and 5.10 becomes 6.
                For index As Integer = 1 To xsz.Length
                    If Mid(xsz, index, 1) = "." Then
                        b = Mid(xsz, 1, index - 1)
                        c = Mid(xsz, index + 1, xsz.Length)
                        If c >= 0 And c <= 3 Then
                            b = b + 0.0
                        ElseIf c > 3 And c <= 8 Then
                            b = b + 0.5
                        ElseIf c > 8 And c < 12 Then
                            b = b + 1.0
                        End If
                    End If
                Next
                ' b is still 0 here only when xsz has no dot, and then it is taken as written. ysz
                ' is taken as written and is still rounded below if it has a dot.
                If b = 0 Then
                    b = xsz
                End If
                ' ysz is first taken as written so a value with no dot keeps its full text; 8.2
                ' then becomes 8 through the loop.
                a = ysz
                For index As Integer = 1 To ysz.Length
                    If Mid(ysz, index, 1) = "." Then
                        a = Mid(ysz, 1, index - 1)
                        c = Mid(ysz, index + 1, ysz.Length)
                        If c >= 0 And c <= 3 Then
                            a = a + 0.0
                        ElseIf c > 3 And c <= 8 Then
                            a = a + 0.5
                        ElseIf c > 8 And c < 12 Then
                            a = a + 1.0
                        End If
                    End If
                Next

                ' The chosen option overwrites column 7 of the last row: Length uses a, Width uses
                ' b, the 2 forms double it, and any other text gives 2b + 2a. For 5.6x8.2 that is
                ' b = 5.5, a = 8 and a perimeter of 27.
                If cmblenopt.Text <> vbNullString Or cmblenopt.Text <> "" Then
                    Dim lsr As Integer = ListView1.Items.Count
                    Dim tsz As Decimal

                    If cmblenopt.Text = "Length 1" Then
                        tsz = a


                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    ElseIf cmblenopt.Text = "Length 2" Then
                        tsz = 2 * (a)

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    ElseIf cmblenopt.Text = "Width 1" Then
                        tsz = b

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    ElseIf cmblenopt.Text = "Width 2" Then
                        tsz = 2 * (b)

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    Else
                        tsz = (2 * (b)) + (2 * (a))

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    End If

                End If
            ElseIf fi_type = "KHATTI" Or fi_type = "CHARA" Or fi_type = "CHUNAN" Then

                ' KHATTI, CHARA and CHUNAN use the same size splitting, rounding and length option
                ' as BINDING.
                Dim sizeText As String = TextBox3.Text

                Dim xsz, ysz As String
                For charindex As Integer = 1 To sizeText.Length
                    If Mid(sizeText, charindex, 1) = "x" Or Mid(sizeText, charindex, 1) = "X" Then
                        xsz = Mid(sizeText, 1, charindex - 1)
                        ysz = Mid(sizeText, charindex + 1, sizeText.Length)
                    End If
                Next
                Dim a, b As Decimal
                Dim c As Integer = 0
                For index As Integer = 1 To xsz.Length
                    If Mid(xsz, index, 1) = "." Then
                        b = Mid(xsz, 1, index - 1)
                        c = Mid(xsz, index + 1, xsz.Length)
                        If c >= 0 And c <= 3 Then
                            b = b + 0.0
                        ElseIf c > 3 And c <= 8 Then
                            b = b + 0.5
                        ElseIf c > 8 And c < 12 Then
                            b = b + 1.0
                        End If
                    End If
                Next
                If b = 0 Then
                    b = xsz
                End If
                a = ysz
                For index As Integer = 1 To ysz.Length
                    If Mid(ysz, index, 1) = "." Then
                        a = Mid(ysz, 1, index - 1)
                        c = Mid(ysz, index + 1, ysz.Length)
                        If c >= 0 And c <= 3 Then
                            a = a + 0.0
                        ElseIf c > 3 And c <= 8 Then
                            a = a + 0.5
                        ElseIf c > 8 And c < 12 Then
                            a = a + 1.0
                        End If
                    End If
                Next

                If cmblenopt.Text <> vbNullString Or cmblenopt.Text <> "" Then
                    Dim lsr As Integer = ListView1.Items.Count
                    Dim tsz As Decimal

                    If cmblenopt.Text = "Length 1" Then
                        tsz = a


                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    ElseIf cmblenopt.Text = "Length 2" Then
                        tsz = 2 * (a)

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    ElseIf cmblenopt.Text = "Width 1" Then
                        tsz = b

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    ElseIf cmblenopt.Text = "Width 2" Then
                        tsz = 2 * (b)

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    Else
                        tsz = (2 * (b)) + (2 * (a))

                        ListView1.Items(lsr - 1).SubItems(7).Text = tsz
                    End If

                End If
            End If
            ' The processed row is removed once the block above has completed.
            lishMain.Items.RemoveAt(0)
            ' dat drops its first entry together with lishMain's, so the two stay paired by index
            ' for the next pass.
            dat.RemoveAt(0)
        Next
' Every early exit lands here; rows already moved in earlier passes stay in ListView1.
last:
    End Function

    ''' <summary>
    ''' fill_list takes rows from the top of lishMain regardless of which row is selected.
    ''' </summary>
    Private Sub lishMain_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lishMain.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Fills the receive header from the double-clicked row, with ComboBox2 taking column 0 and
    ''' cmbFinRec column 2, the last selected row winning. ComboBox1 is cleared first, and Label32
    ''' shows ListView2's row count after load_data returns.
    ''' </summary>
    Private Sub listMainRec_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listMainRec.MouseDoubleClick
        ComboBox1.Text = ""
        dclick_indexes = listMainRec.SelectedIndices

        For Each i_rec_dclick In dclick_indexes

            ComboBox2.Text = listMainRec.Items(i_rec_dclick).SubItems(0).Text


            cmbFinRec.Text = listMainRec.Items(i_rec_dclick).SubItems(2).Text

        Next
        load_data()
        Label32.Text = ListView2.Items.Count

    End Sub
    ''' <summary>
    ''' Copies the selected listMainRec row into ListView2 unless its carpet number is already
    ''' there. When ListView2 is empty the first loop only sets i_rec_dclick to the last selected
    ''' index; otherwise the duplicate check leaves it there.
    ''' </summary>
    Function show_to_rec_carpet_dclick() As Boolean

        Try

            If ListView2.Items.Count = 0 Then
                dclick_indexes = listMainRec.SelectedIndices
                For Each i_rec_dclick In dclick_indexes

                Next
            Else
                For indexsnd As Integer = 0 To ListView2.Items.Count - 1
                    dclick_indexes = listMainRec.SelectedIndices
                    For Each i_rec_dclick In dclick_indexes

                        If listMainRec.Items(i_rec_dclick).Selected = True Then
                            If listMainRec.Items(i_rec_dclick).Text = ListView2.Items(indexsnd).Text Then
                                MsgBox("This Carpet already selected !", vbExclamation, "Selection Error")
                                GoTo last
                            End If
                        End If


                    Next
                Next
            End If
            ' irec is the index of the row about to be added. Columns 0 to 9 copy the source, 10
            ' and 12 start at 0.00, and 11 is filled from listFinRec below.
            irec = ListView2.Items.Count
            Label32.Text = ""
            If listMainRec.Items(i_rec_dclick).Selected = True Then
                ListView2.Items.Add(listMainRec.Items(i_rec_dclick).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(1).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(2).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(3).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(4).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(5).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(6).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(7).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(8).Text)
                ListView2.Items(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(9).Text)
                ListView2.Items(irec).SubItems.Add("0.00")
                ListView2.Items(irec).SubItems.Add("")
                ListView2.Items(irec).SubItems.Add("0.00")
                totalrec_count = totalrec_count + 1
                Label32.Text = totalrec_count
                ComboBox2.Text = listMainRec.Items(i_rec_dclick).Text
                cmbFinId.Text = listMainRec.Items(i_rec_dclick).SubItems(2).Text
            End If
            ' Column 11 and then fi_type take the selected listFinRec text, the last one when
            ' several are selected; these loops overwrite i_rec_dclick, which is no longer needed
            ' for the copy.
            dclick_indexes = listFinRec.SelectedIndices
            For Each i_rec_dclick In dclick_indexes
                ListView2.Items(irec).SubItems(11).Text = listFinRec.Items(i_rec_dclick).Text

            Next
            dclick_indexes = listFinRec.SelectedIndices
            For Each i_rec_dclick In dclick_indexes
                fi_type = listFinRec.Items(i_rec_dclick).Text

            Next
            ' Sums column 7 over all received rows; unlike fill_list the result goes to Label36
            ' unformatted, so 12.5 shows rather than 12.50.
            Dim total As Double = 0
            For indexh As Integer = 0 To ListView2.Items.Count - 1
                total = total + ListView2.Items(indexh).SubItems(7).Text
            Next
            Label36.Text = total
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
' A duplicate jumps here without adding a row or changing totalrec_count.
last:
    End Function

    Private Sub listMainRec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listMainRec.SelectedIndexChanged

    End Sub

    Private Sub rdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

    Private Sub sb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb.SelectedIndexChanged

    End Sub

    Private Sub txtRate1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtRate1.MouseDoubleClick

    End Sub


    Private Sub txtRate1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRate1.TextChanged

    End Sub

    Private Sub gbLenSub_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbLenSub.Enter

    End Sub
    ''' <summary>
    ''' Opens Sizesetting modally, so this handler waits until that dialog is closed.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim su As New Sizesetting
        su.ShowDialog()
        su.Focus()
    End Sub

    Private Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub GroupBox7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox7.Enter

    End Sub
End Class
