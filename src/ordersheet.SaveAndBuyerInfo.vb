' Saves the order sheet in the list view to MySQL and shows details of the buyer picked in
' txtbuyercode. Button2_Click checks the header fields and asks the user to confirm. It then calls
' distinctQDSCS, FindStartEndBale and FindLen, and then either update_Data or SaveData. SaveData
' reads len, StrtBale and EnBale, which is why those calls must come first. Every query runs on
' the shared connection con and reads list rows by fixed sub-item positions. After a successful
' save the handler opens a new instance of this form in place of the current one.
Imports MySql.Data.MySqlClient
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in this order and each failure stops before anything is written. Past the length
    ''' prompt, this handler ends by opening a fresh sheet unless a confirmation is declined or the save fails.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If list.Items.Count = 0 Then
                MsgBox("Please Create An Order Sheet To Save!", vbOKOnly + vbExclamation, "Order Sheet")
                Exit Sub
            End If
            ' When PONO_IMP is set, saving stops here if txtpono is empty.
            If PONO_IMP = True AndAlso txtpono.Text = "" Then
                MsgBox("Please Enter P.O. No.", vbOKOnly + vbExclamation, "Required")
                txtpono.Focus()
                Exit Sub
            End If
            ' This runs only after the PONO_IMP check, so when PONO_IMP is off an empty P.O.
            ' number is stored as "0" in ordersheet and the related tables.
            If txtpono.Text = "" Then
                txtpono.Text = "0"
            End If
            If txtordersheet.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", vbOKOnly + vbExclamation, "Required")
                txtordersheet.Focus()
                Exit Sub
            End If
            If txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", vbOKOnly + vbExclamation, "Required")
                txtbuyercode.Focus()
                Exit Sub
            End If
            ' Declining here exits before any database write.
            Dim countas As DialogResult
            countas = MsgBox("Please Check Lenth Type Meter or Feet, if This Correct Then Yes otherwise Correct Len ?", MsgBoxStyle.YesNo, "Conformation")
            If countas = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The lookup inserts in distinctQDSCS run before the save or update confirmation, so
            ' they are kept even if the user then answers No.
            distinctQDSCS()
            FindStartEndBale()
            FindLen()
            ' The checked box takes the update path and the unchecked box takes the insert path.
            ' Only SaveData's result can stop the steps that follow.
            If CheckBox1.Checked = True Then
                Dim Update As DialogResult
                Update = MsgBox("Are you sure to update data?", MsgBoxStyle.YesNo, "Conformation")
                If Update = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                update_Data()
            ElseIf CheckBox1.Checked = False Then
                Dim save As DialogResult
                save = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
                If save = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                ' SaveData returns True only when it reaches its end. Exit Sub leaves the whole
                ' method, so no buyer insert, list reset or new form follows a failed save.
                If Not SaveData() Then Exit Sub
            End If
            If Not txtbuyercode.Text = "" Then
                Dim count As Integer = 0
                Dim q1 As String = "select bcode from buyer where bcode=@p1"
                Dim cmd As New MySqlCommand(q1, con)
                cmd.Parameters.AddWithValue("@p1", txtbuyercode.Text)
                ' Each returned bcode overwrites q1. When no row comes back, q1 still holds the
                ' query text, the comparison below fails, and count stays 0.
                Dim r As MySqlDataReader = cmd.ExecuteReader
                While r.Read()
                    q1 = r.GetString(0)
                End While
                If q1 = txtbuyercode.Text Then count = 1
                r.Close()
                If count = 0 Then
                    Dim tpwt As String = "N"
                    Try
                        ' A new buyer row uses the code as both of its first two values and 'N' as
                        ' the third, and leaves the other seven empty. An insert failure is
                        ' ignored.
                        Dim check As Object = "insert into buyer values(@p1,@p2,'" & tpwt & "','','','','','','','')"
                        Dim mq As New MySqlCommand(check, con)
                        mq.Parameters.AddWithValue("@p1", txtbuyercode.Text)
                        mq.Parameters.AddWithValue("@p2", txtbuyercode.Text)
                        mq.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' createBaleNo runs only after a save or update. Clearing the list and the checkbox
            ' follows it.
            createBaleNo()
            list.Items.Clear()
            CheckBox1.Checked = False
        Catch ex3 As Exception

            ' Any unhandled error in the steps above ends here. The code still continues to open a
            ' new sheet below.
            MsgBox("Unable To Save Or Update Data", MsgBoxStyle.Information)
        End Try
        totqnty = 0
        ' ShowDialog blocks until the new sheet is closed, and only then is this instance hidden
        ' and closed.
        Dim newForm As New ordersheet
        newForm.ShowDialog()
        Me.Hide()
        Me.Close()
        newForm.Focus()
    End Sub
    ''' <summary>
    ''' Stores the order sheet number, P.O. number, start text and completion text. Errors are
    ''' swallowed, and nothing sets the return value, so the result is False either way.
    ''' </summary>
    Function SaveOsDates() As Boolean
        Try
            Dim q As Object = "insert into osdates values(@p1,@p2,@p3,@p4)"
            Dim mq As New MySqlCommand(q, con)
            mq.Parameters.AddWithValue("@p1", txtordersheet.Text)
            mq.Parameters.AddWithValue("@p2", txtpono.Text)
            mq.Parameters.AddWithValue("@p3", ostart.Text)
            mq.Parameters.AddWithValue("@p4", ocomp.Text)
            mq.ExecuteNonQuery()
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Deletes sheetdetails rows for each value in tnov that no list row carries in sub-item 12.
    ''' For example, with tnov = {"A","B"} and only "A" in the list, only tno "B" is deleted.
    ''' </summary>
    Function delete_StockTno() As Boolean
        Dim fd As Boolean = False
        For cnt = 0 To tnov.Count - 1
            fd = False
            ' listRow is the inclusive last index scanned, so it must be a valid row index. The
            ' loop does not stop early, and fd stays True once any row matches.
            For i = 0 To listRow
                If tnov(cnt) = list.Items(i).SubItems(12).Text Then
                    fd = True
                End If
            Next
            If fd = False Then
                Dim query As String = "delete from sheetdetails where tno=@p1"
                Dim cm As New MySqlCommand(query, con)
                cm.Parameters.AddWithValue("@p1", tnov(cnt))
                cm.ExecuteNonQuery()
            End If
        Next

    End Function
    ''' <summary>
    ''' For every list row this tries to add the row's quality, design, size, color and shape values
    ''' to their lookup tables. Each insert has its own Try, so a rejected value does not stop the
    ''' rest.
    ''' </summary>
    Function distinctQDSCS() As Boolean
        For cnt = 0 To list.Items.Count - 1

            Try
                Dim s As Object = "insert into quality values(@p1)"
                Dim mq As New MySqlCommand(s, con)
                mq.Parameters.AddWithValue("@p1", list.Items(cnt).Text)
                mq.ExecuteNonQuery()
            Catch
            End Try
            Try
                Dim s As Object = "insert into design values(@p1,@p2)"
                Dim mq As New MySqlCommand(s, con)
                mq.Parameters.AddWithValue("@p1", list.Items(cnt).SubItems(1).Text)
                mq.Parameters.AddWithValue("@p2", TxtByrdgn.Text)
                mq.ExecuteNonQuery()
            Catch
                ' When the two-value design insert with the buyer design fails, a one-value insert
                ' of the design alone is tried instead.
                Try
                    Dim s As Object = "insert into design values(@p1)"
                    Dim mq As New MySqlCommand(s, con)
                    mq.Parameters.AddWithValue("@p1", list.Items(cnt).SubItems(1).Text)
                    mq.ExecuteNonQuery()
                Catch
                End Try
            End Try

            Try
                Dim s As Object = "insert into siz values(@p1)"
                Dim mq As New MySqlCommand(s, con)
                mq.Parameters.AddWithValue("@p1", list.Items(cnt).SubItems(3).Text)
                mq.ExecuteNonQuery()
            Catch
            End Try
            Try
                Dim s As Object = "insert into color values(@p1)"
                Dim mq As New MySqlCommand(s, con)
                mq.Parameters.AddWithValue("@p1", list.Items(cnt).SubItems(2).Text)
                mq.ExecuteNonQuery()
            Catch
            End Try
            Try
                Dim s As Object = "insert into shape values(@p1)"
                Dim mq As New MySqlCommand(s, con)
                mq.Parameters.AddWithValue("@p1", list.Items(cnt).SubItems(4).Text)
                mq.ExecuteNonQuery()
            Catch
            End Try

        Next

    End Function
    ''' <summary>
    ''' Writes the header row first, then the instruction row, then one detail, option and possibly
    ''' collection row per list row. There is no transaction, so rows written before a later failure
    ''' stay in the database.
    ''' </summary>
    Public Function SaveData() As Boolean
        Try
            ' The literal 0 values fill the fifth and last columns of the ordersheet row.
            Dim quer As String = "insert into ordersheet values(@p1,@p2,@p3,@p4,0,@p5,@p6,@p7,@p8,@p9,@p10,@p11,0)"
            Dim cmd As New MySqlCommand(quer, con)
            cmd.Parameters.AddWithValue("@p1", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@p2", txtdate.Text)
            cmd.Parameters.AddWithValue("@p3", txtbuyercode.Text)
            cmd.Parameters.AddWithValue("@p4", TotQuantity)
            cmd.Parameters.AddWithValue("@p5", CStr(len))
            cmd.Parameters.AddWithValue("@p6", txtpono.Text)
            cmd.Parameters.AddWithValue("@p7", CStr(StrtBale))
            cmd.Parameters.AddWithValue("@p8", CStr(EnBale))
            cmd.Parameters.AddWithValue("@p9", txtdd.Text)
            cmd.Parameters.AddWithValue("@p10", ostart.Text)
            cmd.Parameters.AddWithValue("@p11", ocomp.Text)
            cmd.ExecuteNonQuery()
        Catch ex As MySqlException
            ' A database error on the header row, such as a duplicate order sheet number, ends the
            ' save with the result False before any detail row is written.
            MsgBox("Error While Saving Data!" & vbCr & "This May Be Due To Duplicate Order Sheet No.!", vbCritical + vbOKOnly, "Error")
            Exit Function
        Catch ex As Exception
            MsgBox("An Unknown Error Occuerd While Trying To Save Data!", vbCritical + vbOKOnly, "Error")
            ' Any other error is appended to data\error.log under the startup folder: a timestamp,
            ' the text "Order Sheet", the message twice, then a separator line.
            Dim file As String = Application.StartupPath & "\data\error.log"
            FileOpen(1, file, OpenMode.Append)
            EOF(1)
            WriteLine(1, New String() {DateTime.Now.ToString})
            WriteLine(1, New String() {"Order Sheet"})
            WriteLine(1, New String() {ex.Message})
            WriteLine(1, New String() {ex.Message})
            WriteLine(1, New String() {"-----------------------------------------------------"})
            FileClose(1)
            MsgBox("Error Recorded In Log File!", vbOKOnly + vbExclamation, "Log")
            Exit Function
        End Try
        ' Errors in the instruction insert are swallowed, so the detail rows are still written.
        Try
            Dim quer1 As String = "insert into ordrstruction values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)"
            Dim cmd2 As New MySqlCommand(quer1, con)
            cmd2.Parameters.AddWithValue("@p1", txtdd.Text)
            cmd2.Parameters.AddWithValue("@p2", txtordersheet.Text)
            cmd2.Parameters.AddWithValue("@p3", txtbuyercode.Text)
            cmd2.Parameters.AddWithValue("@p4", txtvesel.Text)
            cmd2.Parameters.AddWithValue("@p5", txtpakstctn.Text)
            cmd2.Parameters.AddWithValue("@p6", cmbsipagncy.Text)
            cmd2.Parameters.AddWithValue("@p7", cmbcarptlabl.Text)
            cmd2.Parameters.AddWithValue("@p8", cmbmark.Text)
            cmd2.Parameters.AddWithValue("@p9", cmbrol.Text)
            cmd2.Parameters.AddWithValue("@p10", cmbtotlabl.Text)
            cmd2.ExecuteNonQuery()
        Catch
        End Try
        Try
            Dim top As Integer = 0
            For top = 0 To list.Items.Count - 1
                ' CDec throws on non-numeric weight text. That error is not a MySqlException, so
                ' it passes out to the caller's catch.
                avgwt = CDec(list.Items(top).SubItems(8).Text)
                Dim quer As String = "insert into sheetdetails values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,0,@p8,@p9,@p10,@p11,@p12,0,@p13, @p14)"
                Dim cmd As New MySqlCommand(quer, con)
                cmd.Parameters.AddWithValue("@p1", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@p2", list.Items(top).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@p3", list.Items(top).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@p4", list.Items(top).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@p5", list.Items(top).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@p6", list.Items(top).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@p7", list.Items(top).SubItems(6).Text)
                ' The line serial is 1-based: the first list row gets 1. The same serial keys the
                ' orderoptions row below.
                cmd.Parameters.AddWithValue("@p8", top + 1)
                ' Sub-item 7 holds a bale range. For example, "12 - 20" supplies "12" here and
                ' "20" on the next line.
                cmd.Parameters.AddWithValue("@p9", SeperateBales(list.Items(top).SubItems(7).Text, 1))
                cmd.Parameters.AddWithValue("@p10", SeperateBales(list.Items(top).SubItems(7).Text, 2))
                cmd.Parameters.AddWithValue("@p11", list.Items(top).SubItems(17).Text)
                cmd.Parameters.AddWithValue("@p12", avgwt)
                cmd.Parameters.AddWithValue("@p13", list.Items(top).Text)
                cmd.Parameters.AddWithValue("@p14", list.Items(top).SubItems(10).Text)
                cmd.ExecuteNonQuery()
                Dim quer1 As String = "insert into orderoptions values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)"
                Dim cmd1 As New MySqlCommand(quer1, con)
                cmd1.Parameters.AddWithValue("@p1", txtordersheet.Text)
                cmd1.Parameters.AddWithValue("@p2", CStr(top + 1))
                cmd1.Parameters.AddWithValue("@p3", list.Items(top).SubItems(12).Text)
                cmd1.Parameters.AddWithValue("@p4", list.Items(top).SubItems(13).Text)
                cmd1.Parameters.AddWithValue("@p5", list.Items(top).SubItems(14).Text)
                cmd1.Parameters.AddWithValue("@p6", list.Items(top).SubItems(15).Text)
                cmd1.Parameters.AddWithValue("@p7", cmbprodmangr.Text)
                cmd1.Parameters.AddWithValue("@p8", list.Items(top).SubItems(16).Text)
                cmd1.ExecuteNonQuery()
                ' This block runs only when the row has a collection number. A new collection row
                ' is added when no existing row with that number has the same quality, design and
                ' color.
                If Not list.Items(top).SubItems(9).Text = "" Then
                    ' These String variables start as "0". temp becomes "1" only on a match, and
                    ' the check below relies on that.
                    Dim temp As String = 0
                    Dim temp1 As String = 0
                    Dim temp2 As String = 0
                    Dim temp3 As String = 0
                    Dim query As String = "select quality,design,color from collection where collectionno=@p1"
                    Dim mycom As New MySqlCommand(query, con)
                    mycom.Parameters.AddWithValue("@p1", list.Items(top).SubItems(9).Text)
                    Dim myread As MySqlDataReader
                    myread = mycom.ExecuteReader
                    While myread.Read
                        Dim q As String = myread.GetString(0)
                        Dim d As String = myread.GetString(1)
                        Dim c As String = myread.GetString(2)
                        temp1 = list.Items(top).Text
                        temp3 = list.Items(top).SubItems(1).Text
                        temp2 = list.Items(top).SubItems(2).Text
                        ' The loop stops at the first row matching all three values. If the
                        ' collection number has no rows, temp stays "0".
                        If q = temp1 And d = temp3 And c = temp2 Then
                            temp = 1
                            Exit While
                        End If

                    End While
                    myread.Close()
                    If temp = 0 Then
                        Try
                            ' The new collection row takes quality, design, size, color and shape
                            ' from the list row, with sub-item 15 as its last value. An insert
                            ' failure is ignored.
                            Dim check As Object = "insert into collection values(@p1, @p2, @p3, @p4, @p5, @p6,@p7)"
                            Dim mq As New MySqlCommand(check, con)
                            mq.Parameters.AddWithValue("@p1", list.Items(top).SubItems(9).Text)
                            mq.Parameters.AddWithValue("@p2", list.Items(top).Text)
                            mq.Parameters.AddWithValue("@p3", list.Items(top).SubItems(1).Text)
                            mq.Parameters.AddWithValue("@p4", list.Items(top).SubItems(3).Text)
                            mq.Parameters.AddWithValue("@p5", list.Items(top).SubItems(2).Text)
                            mq.Parameters.AddWithValue("@p6", list.Items(top).SubItems(4).Text)
                            mq.Parameters.AddWithValue("@p7", list.Items(top).SubItems(15).Text)
                            mq.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next
        Catch ex1 As MySqlException
            ' A database error here stops the loop with the result False, leaving the rows already
            ' written in place.
            MsgBox("Error While Saving Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", vbCritical + vbOKOnly, "Error")
            Exit Function
        End Try
        MsgBox("Data Saved Successfully!", vbOKOnly + vbInformation, "Done")
        Return True
    End Function
    ''' <summary>
    ''' Splits the text at its first "-" and trims both sides. BalePos 1 returns the start and 2
    ''' returns the end. With no dash, an empty input or any other BalePos, the result is Nothing.
    ''' </summary>
    Function SeperateBales(ByVal strBales As String, ByVal BalePos As Int16) As String
        Dim stBale As String
        Dim enBale As String
        Dim Counter As Int16
        Dim rstr As String
        For Counter = 1 To strBales.Length
            ' For "12 - 20" the dash is found at position 4. Mid(…, 1, 3) gives "12 " and Mid(…,
            ' 5) gives " 20", which trim to "12" and "20".
            If Mid(strBales, Counter, 1) = "-" Then
                stBale = Trim(Mid(strBales, 1, Counter - 1))
                enBale = Trim(Mid(strBales, Counter + 1))
                Exit For
            End If
        Next
        If BalePos = 1 Then
            rstr = stBale
        ElseIf BalePos = 2 Then
            rstr = enBale
        End If
        Return rstr
    End Function
    Private Sub txtquantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquantity.TextChanged
        Dim TotalQuantity As Integer
        Try
            ' The converted value is discarded; the conversion only tests that the text is a
            ' number that fits an Integer. On failure the box turns lime and no bale numbers are
            ' generated.
            TotalQuantity = CInt(CDbl(txtquantity.Text) * 1)
            txtquantity.BackColor = Color.White
        Catch
            txtquantity.BackColor = Color.Lime
            Exit Sub
        End Try
        Try
            ' CInt rounds decimal text, so "12.6" passes 13. If generation throws, txtBales shows
            ' "0".
            txtBales.Text = GenerateBaleNos(CInt(txtquantity.Text))
        Catch
            txtBales.Text = "0"
        End Try

    End Sub
    Private Sub txtweight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtweight.TextChanged
        Dim TotalWeight As Integer
        Try
            ' Only the background color changes here; the weight text itself is not used in this
            ' method.
            TotalWeight = CInt(CDbl(txtweight.Text) * 1)
            txtweight.BackColor = Color.White
        Catch
            txtweight.BackColor = Color.Lime
        End Try

    End Sub
    Private Sub txtbuyercode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbuyercode.KeyDown
        ' Enter moves input to the production manager field.
        If e.KeyCode = Keys.Enter Then
            cmbprodmangr.Focus()
        End If
    End Sub
    Private Sub txtbuyercode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbuyercode.SelectedIndexChanged
        ' Buyer columns are read by position: 1 for the name, 2–5 for the address and 6 and 8 for
        ' the phones. If the code has no row, GetValue throws, the catch swallows it, and the
        ' labels keep their earlier text.
        Dim cmd1 As Object = "select * from buyer where bcode=@p1"
        Dim mycmd As New MySqlCommand(cmd1, con)
        mycmd.Parameters.AddWithValue("@p1", txtbuyercode.Text)
        Try
            Using myrd As MySqlDataReader = mycmd.ExecuteReader
            myrd.Read()
            lblBuyerName.Text = "Buyer Name : " & myrd.GetValue(1)
            ' Chr(13) starts a new line, and the spaces indent each address line under the text
            ' after "Address : ".
            lblAddress.Text = "Address : " & myrd.GetValue(2) & "," & Chr(13) & "              " & myrd.GetValue(3) & ", " & myrd.GetValue(4) & ", " & Chr(13) & "              " & myrd.GetValue(5)
            lblContact.Text = "Contact : " & myrd.GetValue(6) & " (Off), " & myrd.GetValue(8) & " (mob)"
            End Using
            ' The list is cleared before the totals query, so an error there leaves it empty.
            ListView2.Items.Clear()
            Dim query As String = "select osno,totqnty from ordersheet where buyercode=@p1"
            Dim mycom As New MySqlCommand(query, con)
            mycom.Parameters.AddWithValue("@p1", txtbuyercode.Text)
            Dim myread As MySqlDataReader
            myread = mycom.ExecuteReader
            Dim toti As Integer = 0
            Dim tqnty As Integer = 0
            While myread.Read
                toti = toti + 1
                ' Each order adds its quantity, so two orders of 100 and 250 show 2 orders and 350
                ' pieces. A NULL quantity throws into the empty catch.
                tqnty = tqnty + myread.GetValue(1)
            End While
            myread.Close()
            ' Tot_pcs receives the same sum shown in ListView2.
            Tot_pcs = tqnty
            ListView2.Items.Add("No of Order : " & toti)
            ListView2.Items.Add("Total Pcs. of order : " & tqnty)
        Catch ex As Exception

        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Buyer_bool and Buyer_Code are set before the Buyer dialog opens modally. The function never
    ''' sets its return value, so it returns False.
    ''' </summary>
    Public Function show_DataBuy() As Boolean
        Buyer_bool = True
        Buyer_Code = txtbuyercode.Text
        Dim bu As New Buyer
        bu.ShowDialog()
        bu.Focus()
    End Function
    Private Sub btnBuyerFullDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyerFullDetails.Click
        show_DataBuy()
    End Sub
End Class
