' Loads the size list, deletes either one order line or a whole order across its related tables,
' and handles keyboard navigation and small dialogs for the order sheet form. mtr_fet_lodsz reads
' sizes from the siz table and filters them by the unit radio buttons, so every unit radio change
' calls it again. del and delet_all share the connection con, the ListView list and the order
' number in txtordersheet, and both store the last selected row index in ind. After a successful
' delete they open a fresh ordersheet as a modal dialog and close this one. Btnpdelt2 later uses
' ind to remove a row from the grid.
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills txtsize with sizes written as "&lt;number&gt;x&lt;rest&gt;". Each row is split at the
    ''' x into the part before it (size) and the part after it (sizlen), and only size decides the
    ''' filter. Feet views keep sizes up to 28 and the meter view keeps sizes above 28. For example,
    ''' "20x30" gives size "20", which is shown under feet, and "30x40" gives 30, which is shown
    ''' only under meters.
    ''' </summary>
    Function mtr_fet_lodsz()

        Dim siz As String
        Dim size As String
        ' The item list is cleared first so that repeated calls from the radio buttons do not pile
        ' up duplicate items.
        txtsize.Items.Clear()

        Dim cmd As MySqlCommand
        Dim cct As Integer
        Dim sizlen As String
        Dim sqlstr As String = "select distinct(siz) from siz order by siz"

        cmd = New MySqlCommand(sqlstr, con)
        ' The reader holds the shared connection until it is closed, so both the normal path and
        ' the Catch path close it before other commands use con.
        Dim dr As MySqlDataReader = cmd.ExecuteReader

        Try
            While dr.Read
                cct = 0
                siz = dr.GetString(0)
                ' Mid is 1-based. The loop runs over every character, so if a value holds more
                ' than one x, the last x decides the split.
                For i As Integer = 1 To siz.Length
                    If Mid(siz, i, 1) = "x" Or Mid(siz, i, 1) = "X" Then
                        ' For "5x8", the x is found at i = 2, so size becomes "5" and sizlen
                        ' becomes "8".
                        size = Mid(siz, 1, i - 1)
                        sizlen = Mid(siz, i + 1)
                    End If
                Next
                Try
                ' Both feet options use the same limit of 28. The inner Try makes a bad row skip
                ' only itself, so the While loop goes on to the next row.
                If rdFeet.Checked = True Or RadioButton1.Checked = True Then
                    ' The text before the "x" is converted to a number here. If that text is not
                    ' numeric, the comparison throws, and that row is left out of the list.
                    If size <= 28 Then
                        txtsize.Items.Add(siz)
                        txtsize.AutoCompleteCustomSource.Add(siz)
                    End If
                End If

                ' This check is separate from the feet check. If both radio states were true, a
                ' row passes at most one of the two tests, because the comparisons are <= 28 and >
                ' 28.
                If rdMeter.Checked = True Then
                    If size > 28 Then
                        txtsize.Items.Add(siz)
                        txtsize.AutoCompleteCustomSource.Add(siz)
                    End If
                End If
                Catch ex As Exception
                End Try
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Pressing Enter moves the focus along a fixed data-entry chain. The same pattern appears for
    ''' txtgrswt, txtWarp, txtWeft, txtpht, Button1 and cmbprodmangr further down.
    ''' </summary>
    Private Sub txtpono_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpono.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbuyercode.Focus()
        End If
    End Sub

    Private Sub Button1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txthsn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button being checked and also on the one being unchecked, so
    ''' switching units can reload the list twice. The final result is the same, because the list is
    ''' cleared each time.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        mtr_fet_lodsz()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        del()



    End Sub
    ''' <summary>
    ''' Deletes one order line after confirmation, but only if none of it has been issued. It reads
    ''' the line's issued and ordered quantities from sheetdetails and the order's totqnty and
    ''' endbale from ordersheet. It lowers both totals by the line quantity, deletes the line, and
    ''' then reopens the form so the grid is rebuilt from the database.
    ''' </summary>
    Function del()
        Dim answer As DialogResult
        answer = MsgBox("Are you sure to Delete data?", vbYesNo, "Conformation")
        If (answer = Windows.Forms.DialogResult.Yes) Then
            Dim a As Integer

            Dim selectedIndices As ListView.SelectedIndexCollection = list.SelectedIndices
            ' Only the last selected index is kept, so a single line is handled. With nothing
            ' selected, nothing is deleted.
            If selectedIndices.Count = 0 Then
                MsgBox("Please Select a Line")
                GoTo ky
            End If
            ' a is the loop variable, so after the loop it holds the last selected index. The
            ' queries use that index, and ind keeps the same index for the form.
            For Each a In selectedIndices
                ind = a
            Next
            Dim str1 As String = "select isueqnty,quantity from sheetdetails where osno=@osno and tno=@tno"
            Dim cmd6 As New MySqlCommand(str1, con)
            cmd6.Parameters.AddWithValue("@osno", txtordersheet.Text)
            ' Column 11 of the grid row holds tno, which together with osno identifies the
            ' sheetdetails line.
            cmd6.Parameters.AddWithValue("@tno", list.Items.Item(a).SubItems(11).Text)
            Dim dr6 As MySqlDataReader = cmd6.ExecuteReader
            dr6.Read()

            Dim issuedqnty As Integer
            Dim lineqnty As Integer

            ' If reading the line fails, issuedqnty stays 0, and the line is treated as not issued.
            Try

                issuedqnty = dr6.GetString(0)
                lineqnty = dr6.GetString(1)
            Catch ex As Exception
                dr6.Close()

            End Try
            dr6.Close()
            ' The order header is matched on both the order number and the PO number in txtpono,
            ' so a PO number that has been changed on screen finds no row.
            Dim str5 As String = "select totqnty,endbale from ordersheet where osno=@osno and pono=@pono "
            Dim cmd8 As New MySqlCommand(str5, con)
            cmd8.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd8.Parameters.AddWithValue("@pono", txtpono.Text)
            Dim dr8 As MySqlDataReader = cmd8.ExecuteReader
            dr8.Read()

            Dim ttot As Integer
            Dim endbale As Double

            ' If no ordersheet row matches osno and pono, or a value is missing, the reader is
            ' closed and nothing is changed.
            Try
                ttot = dr8.GetString(0)
                endbale = dr8.GetString(1)
            Catch ex As Exception
                dr8.Close()
                MsgBox("Order totals could not be read")
                GoTo ky
            End Try
            dr8.Close()
            ' A line with any issued quantity is refused. Only lines with an issued quantity of
            ' zero reach the update and delete.
            If issuedqnty = 0 Then
                Try


                    Dim newtot As Integer

                    ' Worked example: ttot = 100 and lineqnty = 20 give totqnty = 80. An endbale
                    ' of 50 becomes 30 in the same statement.
                    newtot = ttot - lineqnty
                    ' The totals are updated before the line is deleted, and the two statements
                    ' run one after the other on con.
                    Dim str3 As String = "update ordersheet set  totqnty=@totqnty,endbale=@endbale where osno=@osno and pono=@pono "
                    Dim cmd2 As New MySqlCommand(str3, con)
                    cmd2.Parameters.AddWithValue("@totqnty", newtot)
                    cmd2.Parameters.AddWithValue("@endbale", endbale - lineqnty)
                    cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd2.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmd2.ExecuteNonQuery()

                    Dim str4 As String = "delete from sheetdetails where osno=@osno and tno=@tno"
                    Dim cmd As New MySqlCommand(str4, con)
                    cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd.Parameters.AddWithValue("@tno", list.Items.Item(a).SubItems(11).Text)
                    cmd.ExecuteNonQuery()

                    MsgBox("Data  Deleted Successfully !", vbInformation, "Deleted")
                    ' Button7 is hidden so the same line cannot be deleted twice before the form
                    ' is rebuilt.
                    Button7.Visible = False
                Catch ex As Exception

                End Try

            Else
                MsgBox("This is already issued")
                GoTo ky
            End If

            ' ShowDialog blocks, so Me.Hide and Me.Close run only after the new ordersheet window
            ' has been closed.
            Dim ordersheet As New ordersheet
            ordersheet.ShowDialog()
            Me.Hide()
            Me.Close()
            ordersheet.Focus()
' Target of the early exits: no selection, unreadable totals, or an issued line. Jumping here
' skips the form reopen.
ky:
        End If


    End Function
    ''' <summary>
    ''' Deletes every record of the order in txtordersheet after confirmation. Whether the order
    ''' counts as issued, judged by any non-zero quantity in issueorder, decides how far the delete
    ''' reaches. An issued order needs a second confirmation and clears issue, stock and receipt
    ''' tables as well, and a third confirmation also clears finishing1 to finishing9. An order that
    ''' has not been issued only loses its sheetdetails, ordersheet, ordrstruction and orderoptions
    ''' rows.
    ''' </summary>
    Function delet_all()
        Dim answer As DialogResult
        answer = MsgBox("Are you sure to Delete All data of This Order No ?", vbYesNo, "Conformation")
        If (answer = Windows.Forms.DialogResult.Yes) Then
            Dim a As Integer

            Dim selectedIndices As ListView.SelectedIndexCollection = list.SelectedIndices
            For Each a In selectedIndices
                ind = a
            Next

            Try
                ' The connection is closed and reopened so the issue check starts on an open
                ' connection. A failure here is ignored and surfaces at ExecuteReader below.
                con.Close()
                con.Open()
            Catch ex As Exception

            End Try
            Dim isqnty As Integer
            Dim str12 As String = "select quantity from issueorder where osno =@osno"
            Dim cmd22 As New MySqlCommand(str12, con)
            cmd22.Parameters.AddWithValue("@osno", txtordersheet.Text)
            Dim dr22 As MySqlDataReader = cmd22.ExecuteReader
            Try
                While dr22.Read
                    ' isqnty keeps the last non-zero quantity read. If no issueorder row has a
                    ' non-zero quantity, it stays 0 and the order counts as not issued.
                    If Not dr22.GetString(0) = 0 Then
                        isqnty = dr22.GetString(0)
                    End If
                End While
                dr22.Close()
            Catch ex As Exception
                dr22.Close()
            End Try
            If Not isqnty = 0 Then
                ' Answering No jumps to jo, so nothing is deleted and the form is not reopened.
                If MsgBox("This Order No '" & txtordersheet.Text & "' is already issued , Do You Want To delete all Proccess", vbYesNo) = MsgBoxResult.No Then
                    GoTo jo
                Else

                    ' Each delete has its own Try with an empty Catch. A table that fails, for
                    ' example one with no osno column, does not stop the deletes that follow it.
                    Try

                        Dim str10 As String = "delete from sheetdetails where osno=@osno"
                        Dim cmd10 As New MySqlCommand(str10, con)
                        cmd10.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd10.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try

                    Try

                        Dim str As String = "delete from ordersheet where osno=@osno"
                        Dim cmd As New MySqlCommand(str, con)
                        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str1 As String = "delete from ordrstruction where osno=@osno"
                        Dim cmd1 As New MySqlCommand(str1, con)
                        cmd1.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd1.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str7 As String = "delete from orderoptions where osno=@osno"
                        Dim cmd7 As New MySqlCommand(str7, con)
                        cmd7.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd7.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str00 As String = "delete from issueorder where osno=@osno"
                        Dim cmd00 As New MySqlCommand(str00, con)
                        cmd00.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd00.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str000 As String = "delete from isudetails where osno=@osno"
                        Dim cmd000 As New MySqlCommand(str000, con)
                        cmd000.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd000.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str0000 As String = "delete from isumasterrate where osno=@osno"
                        Dim cmd0000 As New MySqlCommand(str0000, con)
                        cmd0000.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd0000.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        ' issuedmaterial, recieved and the three stock tables below are all
                        ' cleared by order number only, with no further filter on line or size.
                        Dim str00000 As String = "delete from issuedmaterial where osno=@osno"
                        Dim cmd00000 As New MySqlCommand(str00000, con)
                        cmd00000.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd00000.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str15 As String = "delete from recieved where osno=@osno"
                        Dim cmd15 As New MySqlCommand(str15, con)
                        cmd15.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd15.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str66 As String = "delete from rawstock where osno=@osno"
                        Dim cmd66 As New MySqlCommand(str66, con)
                        cmd66.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd66.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str99 As String = "delete from tempstock where osno=@osno"
                        Dim cmd99 As New MySqlCommand(str99, con)
                        cmd99.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd99.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    Try

                        Dim str90 As String = "delete from finishingstock where osno=@osno"
                        Dim cmd90 As New MySqlCommand(str90, con)
                        cmd90.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd90.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try
                    ' This question comes after the issue and stock tables have already been
                    ' cleared. Answering No keeps finishing1 to finishing9 but jumps past the form
                    ' reopen, so those earlier deletes stay in effect.
                    If MsgBox("This Order No '" & txtordersheet.Text & "' is already issued to all Finishing Proccess , Do You Want To delete all Finishing Proccess", vbYesNo) = MsgBoxResult.No Then
                        GoTo jo
                    Else
                        ' The nine finishing tables are cleared in numeric order, each keyed only
                        ' on osno.
                        Try

                            Dim str29 As String = "delete from finishing1 where osno=@osno"
                            Dim cmd29 As New MySqlCommand(str29, con)
                            cmd29.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd29.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str2 As String = "delete from finishing2 where osno=@osno"
                            Dim cmd2 As New MySqlCommand(str2, con)
                            cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd2.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str3 As String = "delete from finishing3 where osno=@osno"
                            Dim cmd3 As New MySqlCommand(str3, con)
                            cmd3.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd3.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str21 As String = "delete from finishing4 where osno=@osno"
                            Dim cmd21 As New MySqlCommand(str21, con)
                            cmd21.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd21.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str24 As String = "delete from finishing5 where osno=@osno"
                            Dim cmd24 As New MySqlCommand(str24, con)
                            cmd24.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd24.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str23 As String = "delete from finishing6 where osno=@osno"
                            Dim cmd23 As New MySqlCommand(str23, con)
                            cmd23.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd23.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str27 As String = "delete from finishing7 where osno=@osno"
                            Dim cmd27 As New MySqlCommand(str27, con)
                            cmd27.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd27.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str20 As String = "delete from finishing8 where osno=@osno"
                            Dim cmd20 As New MySqlCommand(str20, con)
                            cmd20.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd20.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try
                        Try

                            Dim str200 As String = "delete from finishing9 where osno=@osno"
                            Dim cmd200 As New MySqlCommand(str200, con)
                            cmd200.Parameters.AddWithValue("@osno", txtordersheet.Text)
                            cmd200.ExecuteNonQuery()

                        Catch ex As Exception

                        End Try

                        ' The success message appears after the finishing deletes even if some of
                        ' them threw, because every Catch is empty.
                        MsgBox(" All Data  Deleted Successfully From all Proccess !", vbInformation, "Deleted")
                        Button7.Visible = False
                    End If
                End If

            Else
                ' Path for an order with no issued quantity. Only the order's own four tables are
                ' cleared, and no confirmation is asked beyond the first.
                Try

                    Dim str51 As String = "delete from sheetdetails where osno=@osno"
                    Dim cmd51 As New MySqlCommand(str51, con)
                    cmd51.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd51.ExecuteNonQuery()

                Catch ex As Exception

                End Try

                Try

                    Dim str5 As String = "delete from ordersheet where osno=@osno"
                    Dim cmd5 As New MySqlCommand(str5, con)
                    cmd5.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd5.ExecuteNonQuery()

                Catch ex As Exception

                End Try
                Try

                    Dim str15 As String = "delete from ordrstruction where osno=@osno"
                    Dim cmd15 As New MySqlCommand(str15, con)
                    cmd15.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd15.ExecuteNonQuery()

                Catch ex As Exception

                End Try
                Try

                    Dim str17 As String = "delete from orderoptions where osno=@osno"
                    Dim cmd17 As New MySqlCommand(str17, con)
                    cmd17.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd17.ExecuteNonQuery()

                Catch ex As Exception

                End Try
            End If


            ' Reached after either delete path unless a No answer jumped to jo. The new form opens
            ' modally before this one closes.
            Dim ordersheet As New ordersheet
            ordersheet.ShowDialog()
            Me.Hide()
            Me.Close()
            ordersheet.Focus()

' Target of both No answers. Jumping here skips the form reopen.
jo:
        End If


    End Function

    ''' <summary>
    ''' Each time the focus leaves txtPqnty, totqnty grows by the difference between txtPqnty and
    ''' TextBox4, with both texts converted to numbers. For example, 12 and 10 add 2. Leaving the
    ''' box again adds the difference again.
    ''' </summary>
    Private Sub txtPqnty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPqnty.LostFocus
        totqnty += txtPqnty.Text - TextBox4.Text
    End Sub

    Private Sub Btnpdelt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnpdelt2.Click
        ' Removes only the grid row at ind and makes no database call. ind is the index last
        ' stored by del or delet_all.
        list.Items.RemoveAt(ind)
        Panel12.Visible = False

    End Sub

    ''' <summary>
    ''' The three extra text boxes are visible exactly while Byrcodchng is checked.
    ''' </summary>
    Private Sub Byrcodchng_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Byrcodchng.CheckedChanged

        If Byrcodchng.Checked = True Then
            TextBox1.Visible = True
            TextBox2.Visible = True
            TextBox3.Visible = True

        Else
            TextBox1.Visible = False
            TextBox2.Visible = False
            TextBox3.Visible = False
        End If
    End Sub
    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    ''' <summary>
    ''' Resets the screen by opening a fresh ordersheet as a modal dialog after Close has been
    ''' called on this one.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Close()
        Dim ordersheet As New ordersheet
        ordersheet.ShowDialog()
        ordersheet.Focus()
    End Sub

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub Panel6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel6.Paint

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' ReportMode opens only after the user confirms with Yes.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        Dim answer As DialogResult
        answer = MsgBox("Are you sure to Go?", vbYesNo, "Conformation")
        If (answer = Windows.Forms.DialogResult.Yes) Then

            Dim rpt As New ReportMode
            rpt.ShowDialog()
            rpt.Focus()
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtpono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpono.KeyPress


    End Sub

    Private Sub txtpono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpono.TextChanged

    End Sub

    Private Sub Btndltall_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

    End Sub

    ''' <summary>
    ''' This radio also reloads the size list. The filter inside mtr_fet_lodsz reads rdFeet,
    ''' RadioButton1 and rdMeter, so the visible result depends on those three states.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        mtr_fet_lodsz()
    End Sub


    ''' <summary>
    ''' Quality and design are required, while color may be blank.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If txtquality.Text = "" Or txtdesign.Text = "" Then
            txtquality.Focus()
            MsgBox("Please Fill quality,Design", MsgBoxStyle.Exclamation, "Define quality, Design")
        Else
            ' The values are stored trimmed in Aq, Ac and Ad before DesignImage opens.
            Aq = txtquality.Text
            Ac = txtcolor.Text
            Ad = txtdesign.Text

            Aq = Trim(Aq)
            Ac = Trim(Ac)
            Ad = Trim(Ad)

            ' DesignImage opens modally, so the code after this call waits until it closes.
            Dim search As New DesignImage
            search.ShowDialog()


        End If
    End Sub

    Private Sub txtgrswt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgrswt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub

    Private Sub txtgrswt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgrswt.TextChanged

    End Sub

    Private Sub cmbPsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPsize.SelectedIndexChanged

    End Sub

    Private Sub txtWarp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWarp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtWeft.Focus()
        End If
    End Sub

    Private Sub txtWarp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWarp.TextChanged

    End Sub

    Private Sub txtWeft_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWeft.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpht.Focus()
        End If
    End Sub

    Private Sub txtWeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeft.TextChanged

    End Sub

    Private Sub txtpht_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpht.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

    Private Sub txtpht_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpht.TextChanged

    End Sub

    Private Sub cmbprodmangr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbprodmangr.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    Private Sub cmbprodmangr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbprodmangr.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' An order number is required before Panel14 is shown and the focus moves to txtusername.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        If txtordersheet.Text = "" Then
            MsgBox("Please Select Order No ")
            txtordersheet.Focus()
        Else
            Panel14.Visible = True
            txtusername.Focus()

        End If
    End Sub
End Class
