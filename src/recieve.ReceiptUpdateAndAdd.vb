' Lets a user edit and add rows of received carpets in ListView1 and writes them to MySQL over the
' shared TORVAVIK.components.con connection. Selecting a row copies its columns into the edit
' boxes. Button1 validates quantity, carpet number and size before handing off to
' AddListForreceive. btnUpdate walks the ticked rows, rewrites each recieved record, can update
' its rate in isumasterrate, and adds or removes the matching rawstock bale rows when the quantity
' changed. ListView1 rows must stay index-aligned with listBaleNo and listQnty, which hold each
' row's bale number and quantity from before editing.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents txtLcno As System.Windows.Forms.TextBox
    Friend WithEvents Txtsiz2 As System.Windows.Forms.TextBox
    Friend WithEvents txtrat As System.Windows.Forms.TextBox
    Friend WithEvents txtcomm As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents txtbuyercode As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox

    Dim updatebaleno As String
    ''' <summary>
    ''' Saves every ticked row, but only after at least one row is ticked and the user answers Yes.
    ''' listBaleNo(i) and listQnty(i) must describe row i as it was before editing, because they key
    ''' the update and decide whether stock grows or shrinks.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim chk As Boolean = False
        For x As Integer = 0 To ListView1.Items.Count - 1 Step +1
            If ListView1.Items(x).Checked = True Then
                chk = True
                Exit For
            End If
        Next
        If chk = False Then
            MsgBox("Please Tick The Items Which You Want To Update", MsgBoxStyle.Information, "Tick Items")
            Exit Sub
        End If
        chk = False
        Dim p As Integer
        p = MsgBox("Are you sure to update Rec.Carpet?", MsgBoxStyle.YesNo, "Update Data")
        If p = vbNo Then
            Exit Sub
        End If
        Dim a As Integer = 0
        Dim b() As Char
        Dim k As Integer
        Dim l As Integer
        Dim frst As String
        Dim frstNo As Integer
        Dim lst As Integer
        Dim QUERY As String
        Dim cmd As MySqlCommand
        Dim lcno As String
        Dim ro As Object
        Dim ord As String
        Dim ordnew As String
        Dim deno As String
        Dim rate As Decimal
        Dim comi As Decimal
        Dim size As String

        Dim lst2 As List(Of String) = New List(Of String)

        ' Any exception ends the loop for all remaining rows. Rows already written stay written,
        ' and the Catch shows the error message.
        Try
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked = True Then
                    a = 0
                    lst2.Clear()
                    ' Column 14 holds comma-terminated reject numbers, and only text followed by a
                    ' comma is kept, so "3,5," gives 3 and 5 while "3,5" gives only 3. lst2 is
                    ' cleared for each row.
                    b = ListView1.Items(i).SubItems(14).Text.ToCharArray
                    For k = 0 To b.Length - 1
                        If b(k) = "," Then
                            frst = ""
                            For j As Integer = a To k - 1
                                frst = frst & b(j)
                            Next
                            lst2.Add(frst)
                            a = k + 1
                        End If
                    Next

                    ' With CheckBox10 ticked, only the challan number is renamed from txtChallanNo
                    ' to txtchng and the row's own edits are not saved. The same statement runs
                    ' once for each ticked row.
                    If CheckBox10.Checked = True Then
                        QUERY = "update recieved set challan = @chng where challan = @challan"
                        cmd = New MySqlCommand(QUERY, TORVAVIK.components.con)
                        cmd.Parameters.AddWithValue("@chng", txtchng.Text)
                        cmd.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                    Else
                        ' Matches on the bale number the row had before editing (listBaleNo), so a
                        ' changed bale number in column 1 renames the record.
                        QUERY = "update recieved set recievedsiz = @siz, baleno = @baleno, quantity = @qnty, penalty = @penalty, weight = @weight, remarks = @remarks, recdate = @recdate where baleno = @oldbaleno"
                        cmd = New MySqlCommand(QUERY, TORVAVIK.components.con)
                        cmd.Parameters.AddWithValue("@siz", ListView1.Items(i).SubItems(5).Text)
                        cmd.Parameters.AddWithValue("@baleno", ListView1.Items(i).SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@qnty", ListView1.Items(i).Text)
                        cmd.Parameters.AddWithValue("@penalty", ListView1.Items(i).SubItems(9).Text)
                        cmd.Parameters.AddWithValue("@weight", ListView1.Items(i).SubItems(8).Text)
                        cmd.Parameters.AddWithValue("@remarks", ListView1.Items(i).SubItems(10).Text)
                        cmd.Parameters.AddWithValue("@recdate", dtrtn.Text)
                        cmd.Parameters.AddWithValue("@oldbaleno", listBaleNo.Item(i))
                    End If
                    ' Runs before the rate and stock steps, so the recieved table changes even if
                    ' a later step for this row throws.
                    cmd.ExecuteNonQuery()
                    ' With CheckBox5 ticked, the rate (column 18) and commission (column 19) go to
                    ' isumasterrate for the row's order, quality, design and size under the
                    ' current id and slip. Both convert implicitly to Decimal, so non-numeric text
                    ' raises and reaches the outer Catch.
                    If CheckBox5.Checked = True Then
                        rate = 0
                        comi = 0
                        ord = ""
                        lcno = ""
                        deno = ""
                        size = ""
                        rate = ListView1.Items(i).SubItems(18).Text
                        comi = ListView1.Items(i).SubItems(19).Text
                        ord = ListView1.Items(i).SubItems(15).Text
                        lcno = ListView1.Items(i).SubItems(2).Text
                        deno = ListView1.Items(i).SubItems(3).Text
                        size = ListView1.Items(i).SubItems(5).Text
                        QUERY = "update isumasterrate set weavingrate = @rate, comission = @comi where osno = @osno and id = @id and slipno = @slipno and qlty = @qlty and design = @design and siz = @siz"
                        ro = New MySqlCommand(QUERY, TORVAVIK.components.con)
                        ro.Parameters.AddWithValue("@rate", rate)
                        ro.Parameters.AddWithValue("@comi", comi)
                        ro.Parameters.AddWithValue("@osno", ord)
                        ro.Parameters.AddWithValue("@id", txtId.Text)
                        ro.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                        ro.Parameters.AddWithValue("@qlty", lcno)
                        ro.Parameters.AddWithValue("@design", deno)
                        ro.Parameters.AddWithValue("@siz", size)
                        ro.ExecuteNonQuery()
                    End If
                    ' Val compares the edited quantity with the row's quantity from before
                    ' editing; equal quantities touch no rawstock rows.
                    If Val(ListView1.Items(i).Text) > Val(listQnty.Item(i)) Then
                        ' seprateBale reports through int_secondBal and char_secondBal, so both
                        ' are reset before each call and read right after it. The first call reads
                        ' the old bale number and the second reads the new one.
                        int_secondBal = 0
                        char_secondBal = " "
                        secondBal = ""
                        seprateBale(listBaleNo.Item(i))
                        frstNo = int_secondBal
                        lcno = char_secondBal
                        int_secondBal = 0
                        char_secondBal = " "
                        secondBal = ""
                        seprateBale(ListView1.Items(i).SubItems(1).Text)
                        lst = int_secondBal
                        ord = char_secondBal
                        ' Inserts one rawstock row per added number, named with the old bale's
                        ' prefix. If int_secondBal comes back 10 for the old bale and 12 for the
                        ' new one, k runs 11 and 12 and inserts prefix & " 11" and prefix & " 12".
                        For k = frstNo + 1 To lst
                            Dim a1 As String = "No"
                            ' A bale is marked reject "Yes" when its number appears in the
                            ' column-14 list; each string entry is compared with k as a number.
                            For l = 0 To lst2.Count - 1
                                If k = lst2.Item(l) Then
                                    a1 = "Yes"
                                    Exit For
                                End If
                            Next
                            ' The literal '1' fills the eighth column, and the shrink branch below
                            ' treats instock = "0" as already issued. The date comes from dtpDate,
                            ' whereas the recieved update used dtrtn.
                            QUERY = "insert into rawstock values(@osno, @baleno, @qlty, @design, @siz, @sub4, @sub6, '1', @sub7, @reject, @remarks, @recdate, @sub11)"
                            cmd = New MySqlCommand(QUERY, TORVAVIK.components.con)
                            cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                            cmd.Parameters.AddWithValue("@baleno", lcno & " " & k)
                            cmd.Parameters.AddWithValue("@qlty", ListView1.Items(i).SubItems(2).Text)
                            cmd.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
                            cmd.Parameters.AddWithValue("@siz", ListView1.Items(i).SubItems(5).Text)
                            cmd.Parameters.AddWithValue("@sub4", ListView1.Items(i).SubItems(4).Text)
                            cmd.Parameters.AddWithValue("@sub6", ListView1.Items(i).SubItems(6).Text)
                            cmd.Parameters.AddWithValue("@sub7", ListView1.Items(i).SubItems(7).Text)
                            cmd.Parameters.AddWithValue("@reject", a1)
                            cmd.Parameters.AddWithValue("@remarks", ListView1.Items(i).SubItems(10).Text)
                            cmd.Parameters.AddWithValue("@recdate", dtpDate.Text)
                            cmd.Parameters.AddWithValue("@sub11", ListView1.Items(i).SubItems(11).Text)
                            cmd.ExecuteNonQuery()
                        Next
                    ElseIf Val(ListView1.Items(i).Text) < Val(listQnty.Item(i)) Then
                        ' Shrinking removes numbers from one past the new number up to the old
                        ' one, but only if none of them is issued. With 12 old and 10 new, bales
                        ' 11 and 12 are checked and then deleted.
                        Dim checkstock As Boolean
                        int_secondBal = 0
                        char_secondBal = " "
                        secondBal = ""
                        checkstock = False
                        seprateBale(listBaleNo.Item(i))
                        frstNo = int_secondBal
                        ord = char_secondBal

                        int_secondBal = 0
                        char_secondBal = " "
                        secondBal = ""
                        seprateBale(ListView1.Items(i).SubItems(1).Text)
                        lst = int_secondBal
                        ordnew = char_secondBal
                        For k = lst + 1 To frstNo
                            QUERY = "select instock from rawstock where baleno = @baleno"
                            cmd = New MySqlCommand(QUERY, TORVAVIK.components.con)
                            cmd.Parameters.AddWithValue("@baleno", ord & " " & k)
                            Dim dir As MySqlDataReader = cmd.ExecuteReader

                            Try
                                With dir
                                    While .Read
                                        ' Exit For leaves the k loop at the first issued bale. The
                                        ' Finally still closes the reader, which must be closed
                                        ' before the next command runs on the same connection.
                                        If .GetValue(0) = "0" Then
                                            MsgBox(TORVAVIK.components.CarpetName & " " & ord & " " & k & " has been already issued." & vbCr & "You can't change the selected stock quantity.", MsgBoxStyle.Exclamation, "Unable To Update")
                                            checkstock = True
                                            Exit For
                                        End If
                                    End While
                                    .Close()
                                End With
                            Catch ex As Exception
                            Finally
                                dir.Close()
                            End Try
                        Next
                        ' If any bale is issued, nothing is deleted, although the recieved row
                        ' above already holds the new quantity.
                        If checkstock = False Then
                            For k = lst + 1 To frstNo
                                QUERY = "delete  from rawstock where baleno = @baleno"
                                cmd = New MySqlCommand(QUERY, TORVAVIK.components.con)
                                cmd.Parameters.AddWithValue("@baleno", ord & " " & k)
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                    End If
                End If
            Next
            ' Reached only when no exception occurred. The list is emptied and the quantity and
            ' bale boxes are re-enabled for the next entry.
            MsgBox("Stock Updated Successfully.", MsgBoxStyle.Information, "Updated")
            ListView1.Items.Clear()
            txtQnty.Enabled = True
            txtBaleNo.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Unable To Update")
        End Try
    End Sub
    ''' <summary>
    ''' Button1 copies txtQnty and txtLcno into these just before AddListForreceive.
    ''' </summary>
    Dim strqnty As Integer, strlc As String
    ''' <summary>
    ''' Drops letter keystrokes; digits, punctuation and control keys such as Backspace still reach
    ''' the box.
    ''' </summary>
    Private Sub txtChallanNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChallanNo.KeyPress
        If Char.IsLetter(e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtChallanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    ''' <summary>
    ''' Scans every carpetno value, collecting its digits in order as a number and its other
    ''' characters in str; for example, "AB12C3" gives 123 and "ABC". maxVal ends as the largest
    ''' such number.
    ''' </summary>
    Public Function auto_crptno()
        Dim str As String = ""
        Dim maxVal As Integer = 0
        Dim QUERY As String = "select carpetno from carpetno"
        Dim cmd As MySqlCommand = New MySqlCommand(QUERY, TORVAVIK.components.con)
        Dim dir As MySqlDataReader = cmd.ExecuteReader
        With dir
            While .Read
                Dim x As Integer = 0
                str = ""
                Dim val As String = .GetValue(0)
                Dim lenth As Integer = Len(val)
                Dim I As Integer, l As Integer, ert As String
                For I = 1 To lenth
                    ert = Mid(val, I, 1)
                    If ert = vbNullString Then
                    Else
                        If IsNumeric(ert) Then
                            l = CInt(ert)
                            Try
                                x = x * 10 + l
                            Catch ex As Exception

                            End Try
                        Else
                        End If
                    End If
                    If Not IsNumeric(ert) Then
                        If Mid(val, I, 1) <> "" Then
                            str = str + ert
                        End If

                    End If
                Next
                If x > maxVal Then
                    maxVal = x
                End If
            End While
            .Close()
        End With
    End Function
    Private Sub txtId_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtSlipNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' When CheckBox9 is clear, Enter loads the data with load_infoid, but only if a slip number or
    ''' an id is present. With CheckBox9 ticked, Enter only moves focus to the buyer code.
    ''' </summary>
    Private Sub txtOrderSheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderSheet.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox9.Checked = False Then
                If txtSlipNo.Text = "" And txtId.Text = "" Then
                    MsgBox(" Please Select Slip No or Name Then ")
                    Exit Sub
                Else
                    load_infoid()
                    ListView1.Focus()
                End If
            Else
                txtbuyercode.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same check as the Enter key, also run by Button5. With CheckBox9 ticked it does nothing.
    ''' </summary>
    Private Sub txtOrderSheet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderSheet.SelectedIndexChanged, Button5.Click
        If CheckBox9.Checked = False Then
            If txtSlipNo.Text = "" And txtId.Text = "" Then
                MsgBox(" Please Select Slip No or Name Then ")
                Exit Sub
            Else
                load_infoid()
                ListView1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the list moves focus to the quantity box so the selected row can be edited.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtQnty.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Copies the selected row's columns into the edit boxes; with several rows selected, the last
    ''' one wins. updatebaleno keeps that row's bale number.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        indexes = ListView1.SelectedIndices
        i = 0
        For Each i In indexes
            TextBox4.Text = ListView1.Items(i).Text
            txtBaleNo.Text = ListView1.Items(i).SubItems(1).Text
            txtSize.Text = ListView1.Items(i).SubItems(5).Text
            Txtsiz2.Text = ListView1.Items(i).SubItems(5).Text
            txtRecievedWt.Text = ListView1.Items(i).SubItems(8).Text
            txtPenalty.Text = ListView1.Items(i).SubItems(9).Text
            txtRemarks.Text = ListView1.Items(i).SubItems(10).Text
            txtRejectCarpet.Text = ListView1.Items(i).SubItems(14).Text
            txtrat.Text = ListView1.Items(i).SubItems(18).Text
            txtcomm.Text = ListView1.Items(i).SubItems(19).Text
            selectLen = ListView1.Items(i).SubItems(7).Text
            updatebaleno = ListView1.Items(i).SubItems(1).Text
        Next

        ' Expands the one-letter unit code from column 7; any other value is kept as it is.
        If selectLen = "M" Then
            selectLen = "Meter"
        ElseIf selectLen = "F" Then
            selectLen = "Feet"
        ElseIf selectLen = "Y" Then
            selectLen = "Yard"
        ElseIf selectLen = "I" Then
            selectLen = "Inch"
        ElseIf selectLen = "P" Then
            selectLen = "Piece"
        End If

        ' Takes the part before the first "-" of the bale number as the carpet number base, so
        ' "105-110" puts "105" into txtcno2. Exceptions here are ignored.
        Try
            Dim result() As String = txtBaleNo.Text.Split("-")
            firstBal = result(0)
            For n As Integer = 1 To firstBal.Length
                int_firstBal = firstBal
            Next
            Me.txtcno2.Text = firstBal
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the candidate as txtcod2 followed by txtcno2 minus one, so "AB" and "105" give
    ''' "AB104". Returns False with cno_exst = 1 if the carpetno table already holds it. cno_exst is
    ''' reset to 0 first so Button1 can read it afterwards.
    ''' </summary>
    Function CHK_CNO() As Boolean
        Dim Query1 As String, cmd1 As MySqlCommand, dir1 As MySqlDataReader
        Try
            Dim crpno1 As String
            crpno1 = txtcod2.Text
            Dim crpno2 As String
            crpno2 = txtcno2.Text - 1
            Dim crpno As String
            crpno = crpno1 & "" & crpno2
            cno_exst = 0
            Query1 = "select carpetno from  carpetno"
            cmd1 = New MySqlCommand(Query1, TORVAVIK.components.con)
            dir1 = cmd1.ExecuteReader
            With dir1
                While .Read
                    If .GetString(0) = crpno Then
                        cno_exst = 1
                        MsgBox("This carpetno already Exists!")
                        txtcno2.Focus()
                        dir1.Close()
                        Return False
                    End If
                End While
                dir1.Close()
            End With
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Carpet No Error")
        End Try

    End Function
    ''' <summary>
    ''' Accepts a size with at most one x or X and at most one "." on each side of it; text without
    ''' an x passes. "5.2x8.10" passes, while "5x8x9" and "5.2.1x8" fail. Digits are not checked,
    ''' and a failure shows its own message.
    ''' </summary>
    Function check_size(ByVal strSize As String) As Boolean
        Dim c1 As String, c2 As String
        Dim i1 As Integer
        Dim splChara As Boolean = False
        For i1 = 1 To strSize.Length
            If Mid(strSize, i1, 1) = "x" Or Mid(strSize, i1, 1) = "X" Then
                c1 = Trim(Mid(strSize, 1, i1 - 1))
                c2 = Trim(Mid(strSize, i1 + 1))
                splChara = True
                Exit For
            End If
        Next
        Dim sp2 As Integer = 0
        If splChara = True Then
            For i1 = 1 To strSize.Length
                If Mid(strSize, i1, 1) = "x" Or Mid(strSize, i1, 1) = "X" Then
                    sp2 = sp2 + 1
                Else
                End If
            Next
            If sp2 > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            sp2 = 0
            For i1 = 1 To c1.Length
                If Mid(c1, i1, 1) = "." Then
                    sp2 = sp2 + 1
                End If
            Next
            If sp2 > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            sp2 = 0
            For i1 = 1 To c2.Length
                If Mid(c2, i1, 1) = "." Then
                    sp2 = sp2 + 1
                End If
            Next
        End If
        If sp2 > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Stages the edited values of the selected row, and each failed check stops here. An empty or
    ''' zero quantity only opens an InputBox and exits, so the user must click again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim chk As Boolean = False
        For n As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(n).Selected = True Then
                chk = True
                Exit For
            End If
        Next
        If chk = False Then
            MsgBox("Please Select the List Item!")
            Exit Sub
        End If
        Try
            If txtQnty.Text = "0" Or txtQnty.Text = " " Or txtQnty.Text = "" Or txtQnty.Text = Nothing Then
                Try
                    txtQnty.Text = InputBox("Please Enter Receive quantity Only Balance order quantity ")
                    txtQnty.Focus()
                    Exit Sub
                Catch ex As Exception
                    txtQnty.Text = InputBox("Please Enter Receive quantity Only Balance order quantity ")
                    txtQnty.Focus()
                    Exit Sub
                End Try
            End If
        Catch ex As Exception
            txtQnty.Text = InputBox("Please Enter Receive quantity Only Balance order quantity ")
            txtQnty.Focus()
            Exit Sub
        End Try
        If txtcno2.Text = " " Then
            txtcno2.Text = InputBox("Please Enter Carpet No")
        End If
        Try
            ' Adding and subtracting 1 forces a numeric conversion, so non-numeric carpet number
            ' text raises and prompts for the number again.
            txtcno2.Text = txtcno2.Text + 1 - 1
        Catch ex As Exception
            txtcno2.Text = InputBox("Please Enter Carpet No")
        End Try
        If creatcno() = False Then
            Exit Sub
        End If
        ' With CheckBox7 ticked, the carpet number is not checked for duplicates.
        If Me.CheckBox7.Checked = False Then
            If CHK_CNO() = False Then
                Exit Sub
            End If
        End If

        If Me.CheckBox7.Checked = False Then
            If cno_exst = 1 Then
                Exit Sub
            End If
        End If
        If check_size(txtSize.Text) = False Then
            Exit Sub
        End If


        ' strqnty is an Integer, so the quantity text is converted here before AddListForreceive
        ' reads the staged values.
        strqnty = 0
        strlc = ""
        strqnty = txtQnty.Text
        strlc = txtLcno.Text
        AddListForreceive()
        txtQnty.Text = "0"
        ListView1.Focus()

    End Sub
End Class
