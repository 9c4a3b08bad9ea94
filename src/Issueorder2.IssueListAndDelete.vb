' Builds a contractor slip's issue list and deletes an issued carpet from the database.
' AddToIssueList validates the contractor id, slip no and duplicates. It then copies the selected
' rows of list into List1 with the form's size, rate, unit and order-sheet values, records the
' listGucchi rows in listGuchhiHidden, and removes the copied rows from list. btnPdelete_Click
' works on the list row at index ind and, only when nothing has been received for it, reverses its
' issue across several tables through the shared connection con. check_orderStatus walks the
' contractor's earlier orders and asks whether to go on when one has no received record, while the
' text-box handlers edit columns of the selected list rows before they are copied.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports Num2Alpha
Imports System
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

#Region "Functions"
    ''' <summary>
    ''' The checks run in order, and the first failure leaves the function before List1 or list
    ''' changes: a blank id, a blank slip, a bale number already used in a carpet number, a declined
    ''' zero-rate prompt, or a ticked list row already in List1.
    ''' </summary>
    Function AddToIssueList() As Boolean
        If txtId.Text = "" Then
            MsgBox("Please Enter Contractor Id.", MsgBoxStyle.Exclamation, "Contractor Id")
            Exit Function
        End If
        If txtSlipNo.Text = "" Then
            MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Slip No.")
            Exit Function
        End If

        Dim isdamaged As Boolean = False
        Dim cno As String
        ' A carpet number built with CheckBox4 has the form prefix-bale, and the text after its
        ' first dash is compared with txtBaleNo. For example, "A12-305" gives "305", so entering
        ' bale 305 again is refused. Carpet numbers without a dash are skipped, and txtBaleNo is
        ' compared here without trimming.
        For j As Integer = 0 To List1.Items.Count - 1
            isdamaged = False
            Dim tcno As String = ""
            tcno = List1.Items(j).SubItems(1).Text
            For i = 1 To tcno.Length
                If Mid(tcno, i, 1) = "-" Then
                    tcno = Mid(tcno, i + 1)
                    tcno = Trim(tcno)
                    isdamaged = True
                    Exit For
                End If

            Next
            If isdamaged Then
                If txtBaleNo.Text = tcno Then
                    'already selected
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    AddToIssueList = False
                    Exit Function
                End If
            End If
        Next


        ' Only the exact text "0.00" raises the prompt. Answering No puts focus on the rate box
        ' and adds nothing.
        If txtrate.Text = "0.00" Then
            If MsgBox("Rate is not Set? Without setting the Rate do you want to Continue", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                txtrate.Focus()
                Exit Function
            End If
        End If

        ' pre_CarpetNo is a class-level value trimmed in place, so the trimmed form stays for
        ' later calls.
        If CheckBox4.Checked Then
            pre_CarpetNo = Trim(pre_CarpetNo)
        End If
        cno = Trim(txtBaleNo.Text)

        'already selected
        For i As Integer = 0 To List1.Items.Count - 1
            ' This compares the ticked (Checked) rows of list, not the selected rows copied below,
            ' with every carpet number in List1.
            For j = 0 To list.Items.Count - 1
                If list.Items(j).Checked = True And (list.Items(j).SubItems(1).Text = List1.Items(i).SubItems(1).Text) Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    Exit Function
                End If
            Next
        Next

        Dim r As Integer

        ' r is the List1 index of the row about to be added, taken from the count before the loop,
        ' and the subitems below are appended at that index.
        r = List1.Items.Count
        For i = 0 To list.Items.Count - 1
            If list.Items(i).Selected Then
                List1.Items.Add(list.Items(i).Text)
                If (CheckBox4.Checked) Then
                    ' With CheckBox4 ticked, column 1 becomes the prefix, a dash and the trimmed
                    ' bale. For example, "A12" and "305" give "A12-305", the form the dash check
                    ' above reads back.
                    List1.Items(r).SubItems.Add(pre_CarpetNo & "-" & cno)
                Else
                    List1.Items(r).SubItems.Add(list.Items(i).SubItems(1).Text)
                End If
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(2).Text)
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(3).Text) 'qlt change
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(4).Text)
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(5).Text)
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(6).Text)
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(7).Text)
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(8).Text)
                ' Convert.ToDecimal throws on non-numeric text, so list columns 9 and 11 must hold
                ' numbers; "12.5" is stored as "12.50".
                List1.Items(r).SubItems.Add(Format(Convert.ToDecimal(list.Items(i).SubItems(9).Text), "0.00"))
                ' Column 10 takes the size typed in txtmastersize, not the list row's own column
                ' 10.
                List1.Items(r).SubItems.Add(txtmastersize.Text)
                List1.Items(r).SubItems.Add(Format(Convert.ToDecimal(list.Items(i).SubItems(11).Text), "0.00"))
                List1.Items(r).SubItems.Add(list.Items(i).SubItems(12).Text)
                ' With a sub job order, column 13 copies list column 12 again instead of list
                ' column 13.
                If cbSubJobOrder.Checked Then
                    List1.Items(r).SubItems.Add(list.Items(i).SubItems(12).Text)
                Else
                    List1.Items(r).SubItems.Add(list.Items(i).SubItems(13).Text)
                End If

                ' Column 14 is chosen in this order: CheckBox3 gives list column 14, then a sub
                ' job order gives list column 13, then CheckBox5 gives list column 14, and
                ' otherwise the typed txtordersheet.
                If CheckBox3.Checked Then
                    List1.Items(r).SubItems.Add(list.Items(i).SubItems(14).Text)
                Else
                    If (cbSubJobOrder.Checked) Then
                        List1.Items(r).SubItems.Add(list.Items(i).SubItems(13).Text)
                    Else
                        If CheckBox5.Checked Then
                            List1.Items(r).SubItems.Add(list.Items(i).SubItems(14).Text)
                        Else
                            List1.Items(r).SubItems.Add(txtordersheet.Text)
                        End If
                    End If
                End If

                ' txtTotalRate must be numeric, or Convert.ToDecimal throws after part of the row
                ' has already been added.
                List1.Items(r).SubItems.Add(Format(Convert.ToDecimal(txtTotalRate.Text), "0.00"))

                Dim qntType As String = ""
                If (RadioButton1.Checked) Then
                    qntType = "M"
                ElseIf (RadioButton2.Checked) Then
                    qntType = "F"
                ElseIf (RadioButton5.Checked) Then
                    qntType = "Y"
                ElseIf (RadioButton4.Checked) Then
                    qntType = "I"
                ElseIf (rbPcs.Checked) Then
                    qntType = "P"
                End If

                ' A sub job order keeps its parent line's own unit (list column 10 of a slip).
                If cbSubJobOrder.Checked Then qntType = list.Items(i).SubItems(10).Text
                List1.Items(r).SubItems.Add(qntType)

                Dim tempRate As Decimal
                ' Each listGucchi row is copied to listGuchhiHidden once per copied carpet, tagged
                ' with that carpet's list column 1, the contractor id, the slip no and the order
                ' sheet. A rate column that is empty compares equal to Nothing and is stored as 0.
                For iggg = 0 To listGucchi.Items.Count - 1
                    If (listGucchi.Items(iggg).SubItems(1).Text = Nothing) Then
                        tempRate = CDec("0.00")
                    Else
                        tempRate = CDec(listGucchi.Items(iggg).SubItems(1).Text)
                    End If
                    If listGucchi.Items.Count <> 0 Then
                        listGuchhiHidden.Items.Add(listGucchi.Items(iggg).Text)
                        ' Subitems go to row ig, so ig must equal the index of the row just added
                        ' to listGuchhiHidden; it is advanced after each row.
                        listGuchhiHidden.Items(ig).SubItems.Add(listGucchi.Items(iggg).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(tempRate)
                        listGuchhiHidden.Items(ig).SubItems.Add(list.Items(i).SubItems(1).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtId.Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtSlipNo.Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtordersheet.Text)
                        ig = ig + 1
                    Else
                    End If
                Next
            End If
        Next

        ' The loop runs backwards because RemoveAt shifts the later indices. Every selected
        ' row is removed.
        For i As Integer = list.Items.Count - 1 To 0 Step -1
            If list.Items(i).Selected Then
                list.Items.RemoveAt(i)
            End If
        Next
        txtqnt.Text = ""

        ' The bale number is carried into txtLcno after the rows are moved.
        txtLcno.Text = txtBaleNo.Text
    End Function
#End Region

#Region "Panel1"
    Private Sub List1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List1.MouseDoubleClick

    End Sub

    Private Sub List1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.MouseHover

    End Sub

    Private Sub List1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.MouseLeave

    End Sub
#End Region


    ''' <summary>
    ''' Deletes the list row at ind, the index held in the class field. Every query reads its tno,
    ''' osno and date from list columns 12, 13 and 15 of that row, and all commands run on con,
    ''' which must already be open.
    ''' </summary>
    Private Sub btnPdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdelete.Click
        If MsgBox("Are you sure to Delete This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then
            Exit Sub
        End If

        If txtSlipNo.Text = "" Or txtId.Text = "" Then
            MsgBox("SlipNo or Id is blank,please select it")
            Exit Sub
        End If

        Dim qnt As Integer
        Dim q As String
        Dim cmd As MySqlCommand
        Dim dread As MySqlDataReader
        Dim ttq As String
        Dim ttcmd As MySqlCommand

        Dim b As String
        Dim isrecv As Boolean = False

        ' Any issuedmaterial row for this id and slip only raises a warning, and the delete goes
        ' on if the user agrees.
        b = "select * from issuedmaterial where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(b, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        dread = cmd.ExecuteReader
        While dread.Read
            isrecv = True
            Exit While
        End While
        dread.Close()

        If isrecv Then
            If MsgBox("Material already issued to this Slip No,do you want to continue Deleting Data ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The received quantities for this carpet and date are summed. A nonzero total, for
        ' example rows of 1 and 2 giving 3, blocks the delete with "Carpet Already Received".
        Dim maxq As Integer = 0
        q = "select quantity from recieved where tno=@tno and osno=@osno and slipno=@slipno and ddat=@ddat"
        cmd = New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
        cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        cmd.Parameters.AddWithValue("@ddat", list.Items(ind).SubItems(15).Text)
        dread = cmd.ExecuteReader
        While dread.Read
            maxq = maxq + dread.GetValue(0)
        End While
        dread.Close()

        If maxq = 0 Then
            qnt = 0

            q = "select quantity from issueorder where slipno=@slipno and tno=@tno and osno=@osno and dd=@dd"
            cmd = New MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
            cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
            cmd.Parameters.AddWithValue("@dd", list.Items(ind).SubItems(15).Text)
            dread = cmd.ExecuteReader
            While dread.Read
                qnt = qnt + dread.GetString(0)
            End While
            dread.Close()

            qnt = 0
            ' Each step has its own Try, so a failure shows a message, or nothing, and the next
            ' step still runs. Steps that already ran are not undone.
            Try
                qnt = 0
                ' isueqnty keeps the value of the last row read, and the carpet's quantity from
                ' list column 0 is subtracted from it. For example, 10 minus 2 is written back as
                ' "8".
                q = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                dread = cmd.ExecuteReader
                While dread.Read
                    qnt = dread.GetString(0)
                End While
                dread.Close()
                q = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@isueqnty", CStr(qnt - list.Items(ind).Text))
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
                MsgBox("unable to Delete data in sheetdetails", MsgBoxStyle.Information)
            End Try
            'delete from issue order
            Try
                q = "delete from issueorder where slipno=@slipno and tno=@tno and osno=@osno and dd=@dd"
                cmd = New MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@dd", list.Items(ind).SubItems(15).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("unable to Delete data in issue order", MsgBoxStyle.Information)
            End Try

            Try
                ' txtpBale is split at its first dash into the changed and the original bale
                ' numbers, both Integers, so "12-345" gives 12 and 345. With no dash both stay 0;
                ' non-numeric parts throw, and the empty Catch then skips both deletes.
                Dim tmp As String = txtpBale.Text
                Dim trac As Integer
                Dim orgn As Integer
                For i = 1 To tmp.Length
                    If Mid(tmp, i, 1) = "-" Then
                        trac = Mid(tmp, 1, i - 1)
                        orgn = Mid(tmp, i + 1)
                        trac = Trim(CStr(trac))
                        orgn = Trim(CStr(orgn))
                        Exit For
                    End If
                Next
                ttq = "delete from trackbale where changed=@changed and orignial=@orignial"
                ttcmd = New MySqlCommand(ttq, con)
                ttcmd.Parameters.AddWithValue("@changed", CStr(trac))
                ttcmd.Parameters.AddWithValue("@orignial", CStr(orgn))
                ttcmd.ExecuteNonQuery()

                ' The original number's carpetno row is removed together with its trackbale link.
                ttq = "delete from carpetno where carpetno=@carpetno"
                ttcmd = New MySqlCommand(ttq, con)
                ttcmd.Parameters.AddWithValue("@carpetno", CStr(orgn))
                ttcmd.ExecuteNonQuery()

            Catch ex As Exception
            End Try
            'Delete from isudetails table
            Try
                ' isudetails matches the carpet on its wf column, using the list column 12 value
                ' that serves as tno elsewhere.
                q = "delete from isudetails where slipno=@slipno and wf=@wf and osno=@osno"
                cmd = New MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@wf", list.Items(ind).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            'Delete from ordersheet table
            Try
                qnt = 0
                ' Keeps the issueqnty from the last row read. If the read fails, the update below
                ' is skipped.
                q = "select issueqnty from ordersheet where osno=@osno"
                cmd = New MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                dread = cmd.ExecuteReader
                While dread.Read
                    qnt = dread.GetString(0)
                End While
                dread.Close()
                ' The typed txtPqnty is subtracted from the read value, so an issueqnty of 20 with
                ' 3 entered writes "17".
                q = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
                cmd = New MySqlCommand(q, con)
                cmd.Parameters.AddWithValue("@issueqnty", CStr(qnt - txtPqnty.Text))
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
                MsgBox("unable to Delete data in ordersheet", MsgBoxStyle.Information)
            End Try

            ' The row leaves list and the success message shows even when an earlier step reported
            ' a failure.
            list.Items.RemoveAt(ind)
            Panel19.Visible = False
            MsgBox("Data Deleted Successfully ", MsgBoxStyle.Information)
        Else
            MsgBox("Carpet Already Received", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub btnadd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnadd.KeyDown
        ' Pressing Enter on the add button moves focus to list.
        If e.KeyCode = Keys.Enter Then
            list.Focus()
        End If
    End Sub

    Private Sub txtissuesize_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtissuesize.MouseDoubleClick
        Dim frm As New Sizesetting
        frm.ShowDialog()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Typing in txtissuesize rewrites column 6 of every selected list row, and AddToIssueList then
    ''' copies that column into List1.
    ''' </summary>
    Private Sub txtissuesize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtissuesize.TextChanged
        For Each item As Integer In list.SelectedIndices
            list.Items(item).SubItems(6).Text = txtissuesize.Text
        Next
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        If (cbSubJobOrder.Checked) Then Return

        If (CheckBox3.Checked) Then Return
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If (cbSubJobOrder.Checked) Then Return

        If (CheckBox3.Checked) Then Return

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If (cbSubJobOrder.Checked) Then Return
        If (CheckBox3.Checked) Then Return

    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm As New Sizesetting
        frm.ShowDialog()
        frm.Focus()
    End Sub
    ''' <summary>
    ''' Returns True after the loop, once every earlier order in the date window either has a
    ''' recieved row or the user chose to continue. It returns False when the user declines, and
    ''' also when the outer query throws, since the Catch sets no value.
    ''' </summary>
    Function check_orderStatus() As Boolean
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim dread As MySql.Data.MySqlClient.MySqlDataReader
        Dim ch As String
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dread1 As MySql.Data.MySqlClient.MySqlDataReader

        Dim listruncount As Integer = list.Items.Count
        If listruncount < 0 Then
            listruncount = 0
        End If
        Dim isexist As Boolean = False
        Try
            Dim q = "select * from  issueorder where id=@id"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            dread = cmd.ExecuteReader
            While dread.Read


                ' A row counts only when CheckGreaterMonth accepts both pairs: the fixed start
                ' 01/04/2010 against the row's column 9 date, and that date against today written
                ' as dd/MM/yyyy.
                If TORVAVIK.components.CheckGreaterMonth("01/04/2010", dread.GetValue(9)) And TORVAVIK.components.CheckGreaterMonth(dread.GetValue(9), Format(Date.Today, "dd/MM/yyyy")) Then

                    ch = dread.GetString(7) & "-" & dread.GetString(8)
                    isexist = False
                    Try

                        ' The lookup uses con1 because con still has dread open, and a
                        ' MySqlConnection allows one open reader at a time.
                        con1.Open()
                        ' A recieved row with the same osno (column 1), tno (column 4) and date
                        ' (column 9) marks the order as deposited.
                        Dim getdata As String = "select * from  recieved where osno=@osno and tno=@tno and ddat=@ddat"
                        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(getdata, con1)
                        cmd1.Parameters.AddWithValue("@osno", dread.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", dread.GetString(4))
                        cmd1.Parameters.AddWithValue("@ddat", dread.GetString(9))
                        dread1 = cmd1.ExecuteReader
                        While dread1.Read()
                            isexist = True
                            Exit While
                        End While
                        dread1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dread1.Close()
                        con1.Close()
                    End Try
                    If isexist = False Then
                        ' Answering No closes dread and returns False at the first undeposited
                        ' order; answering Yes moves on to the next row.
                        If MsgBox("Previous Order No. " & dread.GetString(1) & "  Is Not Deposit on Due Date do you want to Continue", MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                            dread.Close()
                            Return False

                        End If
                    End If
                End If
            End While
            dread.Close()
            Return True
        Catch ex As Exception
            dread.Close()
        End Try
    End Function


    Private Sub txtqltchng_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqltchng.TextChanged
        For Each item As Integer In list.SelectedIndices
            ' Column 3 of each selected list row takes the changed quality, which AddToIssueList
            ' copies into List1.
            list.Items(item).SubItems(3).Text = txtqltchng.Text
        Next
    End Sub

    Private Sub txtdsgnchng_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdsgnchng.TextChanged
        For Each item As Integer In list.SelectedIndices
            ' Column 4 of each selected list row takes the changed design, which is copied the
            ' same way.
            list.Items(item).SubItems(4).Text = txtdsgnchng.Text
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' This form is asked to close, and a new Issueorder2 is shown modally in its place.
        Me.Close()
        Dim frm As New Issueorder2
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dr As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")

        ' MsgBox returns a MsgBoxResult, whose Yes shares its value with DialogResult.Yes, so this
        ' comparison holds.
        If dr = Windows.Forms.DialogResult.Yes Then
            Dim frm As New ordersheet
            frm.ShowDialog()
            frm.Focus()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim dr As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")

        If dr = Windows.Forms.DialogResult.Yes Then
            ' Issuematerial2 opens modally only after the same Yes confirmation.
            Dim frm As New Issuematerial2
            frm.ShowDialog()
            frm.Focus()
        End If
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim dr As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")

        If dr = Windows.Forms.DialogResult.Yes Then
            ' ReportMode opens modally only after the same Yes confirmation.
            Dim frm As New ReportMode
            frm.ShowDialog()
            frm.Focus()
        End If
    End Sub

End Class
