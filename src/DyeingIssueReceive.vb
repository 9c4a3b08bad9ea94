' Records dyeing issue and receive entries through a Windows form and adds each posted quantity to
' a dyer's raw-material stock in MySQL. Button1 validates input in one of two modes: a single
' material entered in the combo boxes, or, when CheckBox1 is checked, every row of ListView2. It
' then runs a fixed sequence: chk_issqnty may cancel, sendlistview copies the entry into
' ListView1, update_raw raises issueqnty in dyrrawmaterial, show_qnty displays what remains, and
' save_data runs last. Every query shares the connection con, so each reader is closed before the
' next command runs, and the field i keeps ListView1's next row index across calls.
Imports MySql.Data.MySqlClient

Partial Public Class DyeingIssueReceive
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtrecqnt As System.Windows.Forms.TextBox
    Friend WithEvents cmbsubitm As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbitm As System.Windows.Forms.ComboBox
    Friend WithEvents Labquantity As System.Windows.Forms.Label
    Friend WithEvents Labbalance As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbordno As System.Windows.Forms.ComboBox
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents cmbprogm As System.Windows.Forms.ComboBox
    Friend WithEvents txtpchno As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblInvoice As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents chkcolr As System.Windows.Forms.CheckBox
    Friend WithEvents ChkalMtr As System.Windows.Forms.CheckBox
    Friend WithEvents chkalYd As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Index that the next row added by sendlistview will get in ListView1; it must equal
    ''' ListView1's row count before each add, which is why sendlistview increments it after every
    ''' row in both modes.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Only used as the loop variable when selected ListView2 rows are removed at the end of
    ''' Button1_Click.
    ''' </summary>
    Dim index_chg_qty As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Canvas receive hides the colour box: its shade is the shade no. in cmbordno.
        If RadioButton6.Checked = True Then cmbcolr.Text = cmbordno.Text
        If cmbcolr.Text = "" Then
            MsgBox("Please Select Make Colour Fields  !")
            cmbcolr.Focus()
        Else
            If CheckBox1.Checked = False Then
                If cmbsubitm.Text = "" Then
                    MsgBox("Please Select Sub Material !")
                    cmbsubitm.Focus()
                    Exit Sub
                End If
                If cmbitm.Text = "" Then
                    MsgBox("Please Select Material!")
                    cmbitm.Focus()
                    Exit Sub
                End If
                ' The text is compared numerically, so a value that equals zero is rejected as
                ' well as an empty one or one that is not a number.
                If txtrecqnt.Text = "" OrElse Not IsNumeric(txtrecqnt.Text) OrElse txtrecqnt.Text = 0 Then
                    MsgBox("Please Enter Quantity !")
                    cmbitm.Focus()
                    Exit Sub
                End If

            End If
            If CheckBox1.Checked = True Then
                If RadioButton1.Checked = True Then
                    ' In bulk mode the rows to post come from ListView2, so an empty list is
                    ' rejected along with a blank name; the receive side also requires TextBox5.
                    If TextBox2.Text = Nothing Or ListView2.Items.Count = 0 Then
                        MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")
                        TextBox2.Focus()
                        Exit Sub
                    End If
                Else
                    If TextBox2.Text = Nothing Or TextBox5.Text = Nothing Or ListView2.Items.Count = 0 Then
                        MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")
                        TextBox2.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If TextBox1.Text = "" Then
                MsgBox("Please Enter Gatepass field !")
                TextBox1.Focus()
                Exit Sub
            End If
            If TextBox2.Text = "" Then
                MsgBox("Please Enter Name field !")
                TextBox2.Focus()
                Exit Sub
            End If
            Dim str3 As String
            'to fetch id 
            If RadioButton1.Checked = True Then
                str3 = "select distinct (gpno),dyrname from dyngissu where gpno=@gpno"
            Else
                str3 = "select distinct (gpno),dyrname from dyngrec where gpno=@gpno"
            End If

            Dim cmd_retrive_id As New MySqlCommand(str3, con)
            cmd_retrive_id.Parameters.AddWithValue("@gpno", TextBox1.Text)
            Dim rdr4 As MySqlDataReader
            rdr4 = cmd_retrive_id.ExecuteReader
            Dim textid As String
            Dim getid_from_name As String
            Dim getname_from_id As String
            ' When the gatepass matches several rows, the values from the last row read are the
            ' ones kept.
            While rdr4.Read
                getid_from_name = rdr4.GetString(0)
                getname_from_id = rdr4.GetString(1)
            End While
            textid = TextBox1.Text
            rdr4.Close()

            ' before updating dyrrawmaterial we must check issue quantity
            If chk_issqnty() = False Then
                Exit Sub
            End If

            ' fuction to sendd list of items to listview
            sendlistview()
            ' fuction to actually update dyerrawmaterial table
            update_raw()
            'show quantiy in quantity and balance text box
            show_qnty()
            ' function which saves data of listview to listview1 to dyngissu/dyngrec table
            save_data()

            ' Quantities are reset to zero and the item fields cleared so the next entry starts
            ' blank and the same quantity is not posted twice by accident.
            txtrecqnt.Text = 0
            txtactqnt.Text = 0
            If CheckBox1.Checked = False Then
                cmbitm.Focus()
            Else
                cmbordno.Focus()
            End If

            cmbitm.Text = ""
            cmbsubitm.Text = ""
            cmbcolr.Text = ""


            Try
                Dim selectedItemCount As ListView.SelectedIndexCollection

                selectedItemCount = ListView2.SelectedIndices


                ' Posted rows that the user had selected are taken out of ListView2; any error
                ' while removing them is swallowed by the empty Catch and Button1 still completes.
                For Each index_chg_qty In selectedItemCount
                    ListView2.Items.RemoveAt(index_chg_qty)
                Next
            Catch ex As Exception

            End Try

            ' conde to remove selected rows in listview
        End If

    End Sub
    ''' <summary>
    ''' Asks for confirmation when the entered quantity exceeds the required quantity of the
    ''' matching ListView2 row. Rows match on column 0 (material) and column 1 (sub material), and
    ''' column 3 holds the required quantity. Only the first matching row decides: Yes returns True
    ''' at once, No returns False. For example, a required 50 with 60 entered prompts, while 50
    ''' entered passes on to the next row. No matching row returns True, and any exception returns
    ''' False, which makes Button1 stop.
    ''' </summary>
    Public Function chk_issqnty() As Boolean
        Try
            Dim k As Integer = 0
            For k = 0 To ListView2.Items.Count - 1


                If cmbitm.Text = ListView2.Items(k).Text And cmbsubitm.Text = ListView2.Items(k).SubItems(1).Text Then
                    ' Val reads leading digits and gives 0 for text that is not a number, so a
                    ' blank required column counts as 0 and any positive entry triggers the
                    ' prompt.
                    If Val(txtrecqnt.Text) > Val(ListView2.Items(k).SubItems(3).Text) Then
                        Dim result As MsgBoxResult = MsgBox("Entered Quantity is Greater Than Required Quantity.Do You Want To Continue?", MsgBoxStyle.YesNo)
                        If result = MsgBoxResult.Yes Then
                            Return True

                        Else
                            Return False
                        End If
                    Else
                    End If
                End If

            Next
            Return True
        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Adds the posted quantity to issueqnty in dyrrawmaterial, matched on pchno from ComboBox3,
    ''' dyrname from TextBox2 and the material. It reads the current value and writes the sum back
    ''' with a second command. For example, a stored 40 with 15 entered is written back as 55. If no
    ''' row matches, th stays 0 and the update finds no row to change either.
    ''' </summary>
    Public Function update_raw() As Boolean

        Try
            If CheckBox1.Checked = False Then
                Dim sql_qnty As String = "select issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                Dim cmd_updt As New MySqlCommand(sql_qnty, con)
                cmd_updt.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                cmd_updt.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                cmd_updt.Parameters.AddWithValue("@material", cmbitm.Text)
                Dim reader_updt As MySqlDataReader = cmd_updt.ExecuteReader
                Dim th As Decimal = 0
                Try
                    While reader_updt.Read()
                        ' Multiplying by 1 forces a late-bound numeric conversion of both the
                        ' database value and the text. If several rows match, the last one read
                        ' sets th.
                        th = reader_updt.GetValue(0) * 1 + txtrecqnt.Text * 1
                    End While
                Finally
                    ' The reader must be closed before the update runs, and when the conversion
                    ' throws, because a MySQL connection allows only one open reader at a time.
                    reader_updt.Close()
                End Try

                Dim updateqnty As String = "update dyrrawmaterial set issueqnty=@issueqnty where dyrname=@dyrname and pchno=@pchno and material=@material"
                Dim cmd_update_final_qnty As New MySqlCommand(updateqnty, con)
                cmd_update_final_qnty.Parameters.AddWithValue("@issueqnty", CStr(th))
                cmd_update_final_qnty.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                cmd_update_final_qnty.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                cmd_update_final_qnty.Parameters.AddWithValue("@material", cmbitm.Text)
                cmd_update_final_qnty.ExecuteNonQuery()

            Else


                ' Bulk mode repeats the read-and-add for each ListView2 row, using column 0 as the
                ' material and column 3 as the quantity. Because the Catch sits outside the loop,
                ' an error on one row stops the remaining rows, and rows already updated stay
                ' updated.
                For i As Integer = 0 To ListView2.Items.Count - 1  'For Inward

                    Dim sql_qnty As String = "select issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                    Dim cmd_updt As New MySqlCommand(sql_qnty, con)
                    cmd_updt.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                    cmd_updt.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                    cmd_updt.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                    Dim reader_updt As MySqlDataReader = cmd_updt.ExecuteReader
                    Dim th As Decimal = 0
                    Try
                        While reader_updt.Read()
                            th = reader_updt.GetValue(0) * 1 + ListView2.Items(i).SubItems(3).Text * 1
                        End While
                    Finally
                        reader_updt.Close()
                    End Try

                    Dim updateqnty As String = "update dyrrawmaterial set issueqnty=@issueqnty where dyrname=@dyrname and pchno=@pchno and material=@material"
                    Dim cmd_update_final_qnty As New MySqlCommand(updateqnty, con)
                    cmd_update_final_qnty.Parameters.AddWithValue("@issueqnty", CStr(th))
                    cmd_update_final_qnty.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                    cmd_update_final_qnty.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                    cmd_update_final_qnty.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                    cmd_update_final_qnty.ExecuteNonQuery()


                Next
            End If
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Shows how much of the material remains for this dyer and pchno after update_raw has run, as
    ''' quantity minus issueqnty. For example, a quantity of 100 and an updated issueqnty of 55 show
    ''' 45 in Labquantity. Errors are swallowed, leaving the labels as they were at that point.
    ''' </summary>
    Public Function show_qnty() As Boolean
        Dim balq As Decimal = 0
        Try
            Labbalance.Text = ""

            If CheckBox1.Checked = False Then

                Dim sqlquery As String = "select quantity,issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                Dim cmd2 As New MySqlCommand(sqlquery, con)
                cmd2.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                cmd2.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                cmd2.Parameters.AddWithValue("@material", cmbitm.Text)
                Dim reader As MySqlDataReader = cmd2.ExecuteReader()
                'To fetch alrady Availabel quantity from database   
                Dim totalqtyfetch As Decimal = 0
                'we Will Show it In labquantity
                While reader.Read()
                    totalqtyfetch = reader.GetValue(0) * 1 - reader.GetValue(1) * 1
                End While
                reader.Close()

                Labquantity.Text = totalqtyfetch * 1
                ' balq is never changed from 0, so the balance label always shows 0 after a
                ' single-entry save.
                Labbalance.Text = balq

            Else
                Dim totalqtyfetch As Decimal = 0
                For i As Integer = 0 To ListView2.Items.Count - 1   'For Inward

                    Dim sqlquery As String = "select quantity,issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                    Dim cmd2 As New MySqlCommand(sqlquery, con)
                    cmd2.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                    cmd2.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                    cmd2.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                    Dim reader As MySqlDataReader = cmd2.ExecuteReader()
                    'To fetch alrady Availabel quantity from database   

                    While reader.Read()
                        ' Bulk mode adds up the remainders of every ListView2 material; a row with
                        ' no match adds nothing.
                        totalqtyfetch = totalqtyfetch + ((reader.GetValue(0) * 1) - (reader.GetValue(1) * 1))
                    End While
                    reader.Close()


                Next
            End If
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Appends the entry to ListView1 with the columns material, sub material, quantity, colour and
    ''' remark. Single-entry mode adds one row from the combo boxes, and bulk mode adds one row per
    ''' ListView2 row.
    ''' </summary>
    Public Function sendlistview() As Boolean
        If CheckBox1.Checked = False Then
            ListView1.Items.Add(cmbitm.Text)
            ' Rows are addressed through the field i, so this relies on i equalling the index of
            ' the row just added.
            ListView1.Items(i).SubItems.Add(cmbsubitm.Text)
            ListView1.Items(i).SubItems.Add(txtrecqnt.Text)
            If RadioButton1.Checked = True Then
                ListView1.Items(i).SubItems.Add(cmbcolr.Text)
            Else
                ListView1.Items(i).SubItems.Add(cmbcolr.Text)
            End If
            ListView1.Items(i).SubItems.Add(txtremark.Text)
            i += 1

        Else
            ' Both branches set tls to the current row count, which is the index the next added
            ' row gets. In bulk mode rows are addressed through tls, while i is still advanced so
            ' that later single entries stay in step.
            Dim k As Integer = 0
            Dim tls As Integer
            If ListView1.Items.Count = 0 Then
                tls = 0
            Else
                tls = ListView1.Items.Count
            End If
            For k = 0 To ListView2.Items.Count - 1


                ListView1.Items.Add(ListView2.Items(k).Text)
                ListView1.Items(tls).SubItems.Add(ListView2.Items(k).SubItems(1).Text)

                ' ListView2 column 3 supplies the quantity and column 4 fills the column where
                ' single-entry mode puts the colour; column 2 is skipped.
                ListView1.Items(tls).SubItems.Add(ListView2.Items(k).SubItems(3).Text)
                ListView1.Items(tls).SubItems.Add(ListView2.Items(k).SubItems(4).Text)
                ListView1.Items(tls).SubItems.Add(txtremark.Text)
                i += 1
                tls = tls + 1
            Next
        End If

    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Me.Close does not end this handler, so the assignment after it still runs.
        Me.Close()
        rbutn = 0
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Switches between yarn issue and yarn receive, as Button18 does.
        Button18_Click(sender, e)
    End Sub


End Class
