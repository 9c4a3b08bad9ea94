' Drives the form's finishing receive, receive-update and reissue panels. Selecting a finishing
' type in listFinRec looks up its table in finishingtype, proposes the next challan and fills the
' finisher and carpet lists. listIssuRec does the same for the reissue target, which it stores in
' tableRecIsu. showupdate loads each ListView2 carpet's rdat and penalty into listUpdate, the date
' picker and penalty box edit the row at indupdate, and updatedata writes those rows back.
' issuetorec marks every ListView2 bale out of stock and inserts issue rows into tableRecIsu in
' one transaction, and the select handlers must set the index fields before any method that reads
' them.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finishing name of the selected listFinRec item; tableNameFinishingRec filters finishers by
    ''' it, so both listFinRec handlers set it before calling that method.
    ''' </summary>
    Dim finn_typ2 As String
    ''' <summary>
    ''' Built as "finishing" plus finishingtype.tablename, and read by the challan query.
    ''' </summary>
    Dim tableRec As String
    ''' <summary>
    ''' Ends up as the last index visited by the empty For Each loops; being a field, it keeps its
    ''' old value when nothing is selected.
    ''' </summary>
    Dim indrec As Integer
    Dim indexrec As ListView.SelectedIndexCollection
    ''' <summary>
    ''' The listUpdate row that datUpdate and txtUpdate write into; it is 0 until a row is selected.
    ''' </summary>
    Dim indupdate As Integer
    Dim indexupdate As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Set the same way as indrec, from listIssuRec's selection.
    ''' </summary>
    Dim indissurec As Integer
    Dim indexissurec As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Target table of issuetorec; while it is Nothing or empty, issuetorec only shows a message.
    ''' </summary>
    Dim tableRecIsu As String
    ''' <summary>
    ''' Filled by setRecRateAndLength and passed to the insert as "" when it stays Nothing.
    ''' </summary>
    Dim lenoptionRec As String

    Friend WithEvents ListView2 As System.Windows.Forms.ListView

    Private Sub listFinRec_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listFinRec.MouseClick
        indexrec = listFinRec.SelectedIndices
        ' The loop body is empty on purpose: the loop only moves the field indrec onto the last
        ' selected index.
        For Each indrec In indexrec
        Next
        ComboBox1.Text = ""
        fi_type = listFinRec.Items(indrec).Text
        finn_typ2 = listFinRec.Items(indrec).Text
        ' The order matters: the table lookup sets the challan and finishers, showrec fills
        ' listMainRec, and show_rec_carpetno then copies that list.
        Call tableNameFinishingRec()
        Call showrec()
        Call show_rec_carpetno()
        Button46.Enabled = True
        ComboBox19.Enabled = True
        Label70.Enabled = True
        ' Colours the selected rows pink and all others white, so the choice stays visible after
        ' the list loses focus.
        For i = 0 To listFinRec.Items.Count - 1
            If listFinRec.Items(i).Selected = True Then
                listFinRec.Items(i).BackColor = Color.Pink
            Else
                listFinRec.Items(i).BackColor = Color.White
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs the same load as the click handler without the colouring, so a mouse click that changes
    ''' selection performs the load twice.
    ''' </summary>
    Private Sub listFinRec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listFinRec.SelectedIndexChanged
        indexrec = listFinRec.SelectedIndices
        For Each indrec In indexrec
        Next
        ComboBox1.Text = ""
        fi_type = listFinRec.Items(indrec).Text
        finn_typ2 = listFinRec.Items(indrec).Text
        Call tableNameFinishingRec()
        Call showrec()
        Call show_rec_carpetno()
        Button46.Enabled = True
        ComboBox19.Enabled = True
        Label70.Enabled = True
    End Sub
    ''' <summary>
    ''' This copies carpet numbers from listMainRec into ComboBox2 and the range's "To" (ComboBox19),
    ''' so it must run after showrec has filled that list.
    ''' </summary>
    Public Function show_rec_carpetno() As Boolean
        ComboBox2.Items.Clear()
        ComboBox2.AutoCompleteCustomSource.Clear()
        ComboBox19.Items.Clear()
        For i = 0 To listMainRec.Items.Count - 1
            ComboBox2.Items.Add(listMainRec.Items(i).Text)
            ComboBox2.AutoCompleteCustomSource.Add(listMainRec.Items(i).Text)
            ComboBox19.Items.Add(listMainRec.Items(i).Text)
            ComboBox19.AutoCompleteCustomSource.Add(listMainRec.Items(i).Text)
        Next
    End Function
    ''' <summary>
    ''' Resolves the table for the selected finishing type, sets txtchal to the next challan number
    ''' and fills cmbFinRec with finishers whose work matches finn_typ2.
    ''' </summary>
    Public Function tableNameFinishingRec() As Boolean

        Dim str As String = "select tablename from finishingtype where finishingname=@name"
        Dim cmd As MySqlCommand = New MySqlCommand(str, con)
        ' Reads the name from indrec, so it uses whatever row the last selection left there.
        cmd.Parameters.AddWithValue("@name", listFinRec.Items(indrec).Text)
        Dim rd As MySqlDataReader
        Dim rd1 As MySqlDataReader
        Try
            rd = cmd.ExecuteReader
            rd.Read()
            ' If no finishingtype row matches, GetString throws and control goes to the catch,
            ' which sets the challan to 1 and leaves tableRec as it was.
            tableRec = "finishing" & rd.GetString(0)
            rd.Close()

            ' Table names cannot be bound as parameters, so the looked-up name is concatenated
            ' into the SQL.
            Dim str1 As String = "Select max(challan) from  " & tableRec & " "
            Dim cmd1 As MySqlCommand = New MySqlCommand(str1, con)
            rd1 = cmd1.ExecuteReader
            While rd1.Read
                ' VB converts the string to a number before adding, so "12" gives 13. The max
                ' query returns a single row.
                txtchal.Text = (rd1.GetString(0) + 1)

            End While
            rd1.Close()
        Catch ex As Exception
            ' This is reached when the table or the conversion fails. An empty table gives a
            ' null maximum and sets txtchal to 1.
            txtchal.Text = 1
            If rd1 IsNot Nothing Then rd1.Close()
        Finally
            If rd IsNot Nothing Then rd.Close()
        End Try


        cmbFinRec.Text = ""
        cmbFinRec.Items.Clear()
        cmbFinRec.AutoCompleteCustomSource.Clear()

        ' This second query has its own try, so it still runs when the challan lookup above fails.
        Dim stre2 As String = "select distinct(nam) from finisher where work = @work"
        Dim cme2 As MySqlCommand = New MySqlCommand(stre2, con)
        cme2.Parameters.AddWithValue("@work", finn_typ2)
        Dim rde2 As MySqlDataReader
        Try
            rde2 = cme2.ExecuteReader
            While rde2.Read
                cmbFinRec.Items.Add(rde2.GetString(0))
                cmbFinRec.AutoCompleteCustomSource.Add(rde2.GetString(0))
            End While
            rde2.Close()
        Catch ex As Exception
        Finally
            rde2.Close()
        End Try
    End Function
    ''' <summary>
    ''' Only letters are blocked, so digits, '.', '-' and other symbols still reach the box; the
    ''' same holds for the other KeyPress handlers below.
    ''' </summary>
    Private Sub txtLen1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLen1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtlen1Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlen1Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtLen2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLen2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtlen2Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlen2Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate1.KeyDown
        ' Enter moves to cmblenopt when that combo is shown, otherwise to TextBox1.
        If e.KeyCode = Keys.Enter Then
            If cmblenopt.Visible = True Then
                cmblenopt.Focus()
            Else
                TextBox1.Focus()
            End If
        End If
    End Sub
    Private Sub txtRate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate1Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate1Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate2Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate2Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected row's penalty into txtUpdate for editing and clears the date picker when
    ''' the row's rdat is "---".
    ''' </summary>
    Private Sub listUpdate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUpdate.SelectedIndexChanged
        indexupdate = listUpdate.SelectedIndices
        For Each indupdate In indexupdate
            If listUpdate.Items(indupdate).SubItems(1).Text = "---" Then
                datUpdate.Text = ""
            End If
            ' Setting txtUpdate fires txtUpdate_TextChanged, which writes the same text back into
            ' this row, so nothing changes.
            txtUpdate.Text = listUpdate.Items(indupdate).SubItems(2).Text
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds listUpdate with one row per record of a ListView2 bale in its finishing table, with
    ''' columns bale, rdat, penalty, osno, id.
    ''' </summary>
    Public Function showupdate() As Boolean
        listUpdate.Items.Clear()
        Panel12.Visible = True
        Dim i, j As Integer
        j = 0
        Dim strupd, tn As String
        tn = ""
        For i = 0 To ListView2.Items.Count - 1
            tn = ""
            Dim cmd As MySqlCommand = New MySqlCommand("select * from finishingtype where finishingname= @name", con)
            ' A space is appended to sub-item 11 before matching finishingname, and issuetorec and
            ' updatedata match the same way.
            cmd.Parameters.AddWithValue("@name", ListView2.Items(i).SubItems(11).Text & " ")
            Dim rd As MySqlDataReader
            rd = cmd.ExecuteReader
            While rd.Read
                ' If several rows match, the last one read sets tn; if none match, tn stays "" and
                ' the select that follows has no table name.
                tn = "FINISHING" & rd.GetValue(1)
            End While
            rd.Close()
            ' Only baleno is filtered, so a bale with three records gives three listUpdate rows,
            ' all tagged with the same osno and id from ListView2.
            strupd = "select rdat,penalty from " & tn & " where baleno=@baleno"
            Dim cmd1 As MySqlCommand = New MySqlCommand(strupd, con)
            cmd1.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
            Dim rd1 As MySqlDataReader
            rd1 = cmd1.ExecuteReader
            While rd1.Read
                ' j counts rows over all carpets, so Items(j) is always the row just added.
                listUpdate.Items.Add(ListView2.Items(i).Text)
                listUpdate.Items(j).SubItems.Add(rd1.GetValue(0))
                listUpdate.Items(j).SubItems.Add(rd1.GetValue(1))


                listUpdate.Items(j).SubItems.Add(ListView2.Items(i).SubItems(1).Text)
                listUpdate.Items(j).SubItems.Add(ListView2.Items(i).SubItems(2).Text)
                j += 1
            End While
            rd1.Close()
        Next

    End Function
    ''' <summary>
    ''' This writes each listUpdate row's receive date and penalty back to the finishing table of
    ''' the carpet in ListView2 with the same bale, osno and id.
    ''' </summary>
    Public Function updatedata() As Boolean
        Dim i As Integer = 0
        Dim strupd, tn As String
        For i = 0 To ListView2.Items.Count - 1
            tn = ""
            Dim cmd As MySqlCommand = New MySqlCommand("select * from finishingtype where finishingname= @name", con)
            cmd.Parameters.AddWithValue("@name", ListView2.Items(i).SubItems(11).Text & " ")
            Dim rd As MySqlDataReader
            rd = cmd.ExecuteReader
            While rd.Read
                tn = "FINISHING" & rd.GetValue(1)
            End While
            rd.Close()
            ' Rows of listUpdate are matched to rows of ListView2 by bale, osno and id. The osno
            ' and id come from listUpdate sub-items 3 and 4, which showupdate copied from
            ' ListView2 columns 1 and 2.
            strupd = "update " & tn & " set rdat=@rdat,penalty=@penalty where baleno=@baleno and osno =@osno and id=@id "
            ' Every listUpdate row with the same bale, osno and id sends its own update, so when
            ' there are duplicates the last one's values are the ones that remain.
            For j As Integer = 0 To listUpdate.Items.Count - 1
                If listUpdate.Items(j).Text = ListView2.Items(i).Text AndAlso listUpdate.Items(j).SubItems(3).Text = ListView2.Items(i).SubItems(1).Text AndAlso listUpdate.Items(j).SubItems(4).Text = ListView2.Items(i).SubItems(2).Text Then
                    Dim cmd1 As MySqlCommand = New MySqlCommand(strupd, con)
                    ' The date and penalty are sent as the text shown in the list and not
                    ' converted first.
                    cmd1.Parameters.AddWithValue("@rdat", listUpdate.Items(j).SubItems(1).Text)
                    cmd1.Parameters.AddWithValue("@penalty", listUpdate.Items(j).SubItems(2).Text)
                    cmd1.Parameters.AddWithValue("@baleno", listUpdate.Items(j).Text)
                    cmd1.Parameters.AddWithValue("@osno", listUpdate.Items(j).SubItems(3).Text)
                    cmd1.Parameters.AddWithValue("@id", listUpdate.Items(j).SubItems(4).Text)
                    ' These updates run outside any transaction, so updates already executed stay
                    ' written if a later one throws.
                    cmd1.ExecuteNonQuery()
                End If
            Next
        Next

    End Function
    ''' <summary>
    ''' After the checks pass this opens the update panel through showupdate and does not insert
    ''' anything.
    ''' </summary>
    Private Sub btnRecIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecIssue.Click
        ' Clearing txtUpdate fires its TextChanged handler, which blanks the penalty of row
        ' indupdate in the old list or, if that list is empty, throws inside its own try;
        ' showupdate rebuilds the list afterwards.
        txtUpdate.Text = ""
        If ListView2.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
        ElseIf cmbFinRec.Text = Nothing Then
            MsgBox("Please Select Finisher ID", MsgBoxStyle.Information, "Selection Error")
        ElseIf rbrecWhole.Checked = True And txtRate1Rec.Text = Nothing Then
            MsgBox("Please Select Finisher Rate", MsgBoxStyle.Information, "Selection Error")
        Else
            Call showupdate()

        End If
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Writes the edits in listUpdate back to the finishing tables.
        Call updatedata()
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel12.Visible = False
    End Sub
    ''' <summary>
    ''' Copies the picker's text into the rdat column of row indupdate; unlike the penalty handler,
    ''' this one has no try.
    ''' </summary>
    Private Sub datUpdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datUpdate.ValueChanged
        listUpdate.Items(indupdate).SubItems(1).Text = datUpdate.Text

    End Sub
    Private Sub txtUpdate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpdate.TextChanged
        Try
            ' The try absorbs an out-of-range index, for example when listUpdate is empty.
            listUpdate.Items(indupdate).SubItems(2).Text = txtUpdate.Text
        Catch ex As Exception

        End Try

    End Sub
    Private Sub listIssuRec_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listIssuRec.MouseClick
        ' Same pink-and-white marking as listFinRec.
        For i = 0 To listIssuRec.Items.Count - 1
            If listIssuRec.Items(i).Selected = True Then
                listIssuRec.Items(i).BackColor = Color.Pink
            Else
                listIssuRec.Items(i).BackColor = Color.White
            End If
        Next
    End Sub
    Private Sub listIssuRec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listIssuRec.SelectedIndexChanged
        indexissurec = listIssuRec.SelectedIndices
        For Each indissurec In indexissurec
        Next
        ' tableRecIsu must be set first because show_max_rec_chno builds its query from it.
        Call tableNameFinishingissuRec()
        Call show_max_rec_chno()
    End Sub
    ''' <summary>
    ''' Sets txtChallanRec to one more than the largest challan in tableRecIsu, or 1 when reading
    ''' fails.
    ''' </summary>
    Public Function show_max_rec_chno() As Boolean
        Dim str11 As String
        str11 = "select max(challan) from " & tableRecIsu & ""
        Dim cmd11 As MySqlCommand = New MySqlCommand(str11, con)
        Dim rd11 As MySqlDataReader
        ' ExecuteReader is outside the try, so a missing or empty table name throws to the caller
        ' instead of falling back to 1.
        rd11 = cmd11.ExecuteReader
        Try
            While rd11.Read
                ' Multiplying by 1 forces a numeric value, so a maximum of 41 gives 42; an empty
                ' table returns DBNull, the multiplication throws and the catch sets 1.
                txtChallanRec.Text = rd11.GetValue(0) * 1 + 1
            End While
            rd11.Close()
        Catch ex As Exception
            txtChallanRec.Text = 1
            rd11.Close()
        End Try
    End Function
    Public Function tableNameFinishingissuRec() As Boolean
        Dim str As String = "select tablename from finishingtype where finishingname=@name"
        Dim cmd As MySqlCommand = New MySqlCommand(str, con)
        ' Uses indissurec, which the listIssuRec handler has just set.
        cmd.Parameters.AddWithValue("@name", listIssuRec.Items(indissurec).Text)
        Dim rd As MySqlDataReader
        Try
            rd = cmd.ExecuteReader
            ' When no row matches, GetString throws and the catch leaves tableRecIsu at its
            ' earlier value.
            rd.Read()
            tableRecIsu = "finishing" & rd.GetString(0)
            rd.Close()
        Catch ex As Exception
        Finally
            rd.Close()
        End Try
    End Function
    ''' <summary>
    ''' This issues every carpet in ListView2 to the chosen finisher under one challan number,
    ''' taking the rate option from setRecRateAndLength.
    ''' </summary>
    Public Function issuetorec() As Boolean
        Dim tr As MySqlTransaction = Nothing
        Try
            ' This is also true for "", so the first issue needs a listIssuRec selection that
            ' found a table.
            If tableRecIsu = Nothing Then
                MsgBox("Please Select Type From List To Issue  ", MsgBoxStyle.Information, "Selection Error")
            Else


                ' setRecRateAndLength clears the rate and length fields, then sets those of the chosen
                ' option.
                Call setRecRateAndLength()
                ' An error in setRecRateAndLength happens before this line, so tr is still Nothing
                ' and the catch only shows the message.
                tr = con.BeginTransaction()

                ' Declared outside the loop, so a unit other than Meter, Feet or Yard keeps the
                ' previous carpet's letter, and for the first carpet it becomes "" through
                ' If(unityy, "").
                Dim unityy As String
                Dim it As Integer = 0
                Dim str As String
                Dim sr, tn As String
                tn = ""
                For it = 0 To ListView2.Items.Count - 1
                    tn = ""
                    Dim cmd1 As MySqlCommand = New MySqlCommand("select * from finishingtype where finishingname= @name", con, tr)
                    cmd1.Parameters.AddWithValue("@name", ListView2.Items(it).SubItems(11).Text & " ")
                    Dim rd1 As MySqlDataReader
                    rd1 = cmd1.ExecuteReader
                    While rd1.Read
                        tn = "FINISHING" & rd1.GetValue(1)
                    End While
                    rd1.Close()
                    ' The bale is marked out of stock before its issue row is inserted. All writes
                    ' share one transaction, so if an insert fails the whole issue is rolled
                    ' back.
                    sr = "update " & tn & " set instock=0 where baleno=@baleno"
                    Dim cmd As MySqlCommand = New MySqlCommand(sr, con, tr)
                    cmd.Parameters.AddWithValue("@baleno", ListView2.Items(it).Text)
                    cmd.ExecuteNonQuery()

                    If ListView2.Items(it).SubItems(9).Text = "Meter" Then
                        unityy = "M"
                    ElseIf ListView2.Items(it).SubItems(9).Text = "Feet" Then
                        unityy = "F"
                    ElseIf ListView2.Items(it).SubItems(9).Text = "Yard" Then
                        unityy = "Y"
                    End If

                    ' The values go in column order with no column list, seventeen in all: the
                    ' fourth is the constant 1, and the two before the due date are the literals
                    ' '---' and 0.0.
                    str = "insert into " & tableRecIsu & " values(@osno, @finisher, @baleno, 1, @unit, @col8, @issuedate, @challan,@lenoption,@suboption,@len1, @len2,@rate1, @rate2,'---', 0.0,@duedate )"
                    Dim cmd11 As MySqlCommand = New MySqlCommand(str, con, tr)
                    cmd11.Parameters.AddWithValue("@osno", ListView2.Items(it).SubItems(1).Text)
                    cmd11.Parameters.AddWithValue("@finisher", cmbFinRec.Text)
                    cmd11.Parameters.AddWithValue("@baleno", ListView2.Items(it).Text)
                    cmd11.Parameters.AddWithValue("@unit", If(unityy, ""))
                    cmd11.Parameters.AddWithValue("@col8", ListView2.Items(it).SubItems(8).Text)
                    cmd11.Parameters.AddWithValue("@issuedate", datIssuRec.Text)
                    ' Every carpet in this issue shares the one challan number in txtChallanRec.
                    cmd11.Parameters.AddWithValue("@challan", txtChallanRec.Text)
                    cmd11.Parameters.AddWithValue("@lenoption", If(lenoptionRec, ""))
                    cmd11.Parameters.AddWithValue("@suboption", If(suboptionrec, ""))
                    cmd11.Parameters.AddWithValue("@len1", If(lenrec1, ""))
                    cmd11.Parameters.AddWithValue("@len2", If(lenrec2, ""))
                    cmd11.Parameters.AddWithValue("@rate1", raterec1)
                    cmd11.Parameters.AddWithValue("@rate2", raterec2)
                    cmd11.Parameters.AddWithValue("@duedate", datRecDue.Text)
                    cmd11.ExecuteNonQuery()
                Next
                tr.Commit()
                MsgBox("Data Save SuccessFully", MsgBoxStyle.Information, "Data Saved")
                Panel12.Visible = False
            End If
        Catch ex As Exception
            ' The rollback undoes both the instock updates and the inserts that came before the
            ' failure.
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox("Error While Save Data: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Function

    ''' <summary>
    ''' The checkbox branches are tested before rbrecSquire and only when rbrecRunning is checked.
    ''' Assigning a text box to a Double throws on empty or non-numeric text, and inside issuetorec
    ''' that lands in its generic catch.
    ''' </summary>
    Public Function setRecRateAndLength() As Boolean
        ' Resets everything first, so values from an earlier option never carry into the next
        ' issue.
        raterec1 = 0
        raterec2 = 0
        lenrec1 = "---"
        lenrec2 = "---"
        lenoptionRec = Nothing
        suboptionrec = "---"
        If rbrecWhole.Checked = True Then
            raterec1 = txtRate1Rec.Text
            lenoptionRec = "Whole Area"

        ElseIf rbrecRunning.Checked = True And chkLengthRec.Checked = True And chkHeightRec.Checked = True Then
            raterec2 = txtRate2Rec.Text
            lenrec2 = txtlen2Rec.Text
            raterec1 = txtRate1Rec.Text
            lenrec1 = txtlen1Rec.Text
            lenoptionRec = "Running Length"
            suboptionrec = "Both"
        ElseIf rbrecRunning.Checked = True And chkHeightRec.Checked = True And chkLengthRec.Checked = False Then
            raterec2 = txtRate2Rec.Text
            lenrec2 = txtlen2Rec.Text
            lenoptionRec = "Running Length"
            suboptionrec = "Height"
        ElseIf rbrecRunning.Checked = True And chkLengthRec.Checked = True And chkHeightRec.Checked = False Then
            raterec1 = txtRate1Rec.Text
            lenrec1 = txtlen1Rec.Text
            lenoptionRec = "Running Length"
            suboptionrec = "Length"
        ElseIf rbrecSquire.Checked = True Then
            raterec1 = txtRate1Rec.Text
            lenrec1 = txtlen1Rec.Text
            lenoptionRec = "Squire"
        End If
    End Function
    ''' <summary>
    ''' These handlers do not test Checked, so they also run when their button is unchecked; Whole
    ''' Area shows only the rate box.
    ''' </summary>
    Private Sub rbrecWhole_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrecWhole.CheckedChanged
        grbSub.Visible = True
        txtRate1Rec.Visible = True
        txtlen1Rec.Visible = False
        chkHeightRec.Visible = False
        chkLengthRec.Visible = False
        txtlen2Rec.Visible = False
        txtRate2Rec.Visible = False
        lblenRec.Visible = False
        lbRateRec.Visible = True
    End Sub

    ''' <summary>
    ''' Running shows the Length and Height check boxes and hides the rate and length boxes.
    ''' </summary>
    Private Sub rbrecRunning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrecRunning.CheckedChanged
        grbSub.Visible = True
        txtRate1Rec.Visible = False
        txtlen1Rec.Visible = False
        chkHeightRec.Visible = True
        chkLengthRec.Visible = True
        txtlen2Rec.Visible = False
        txtRate2Rec.Visible = False
        lblenRec.Visible = False
        lbRateRec.Visible = False
    End Sub

    ''' <summary>
    ''' Squire shows one rate box and one length box, the same fields setRecRateAndLength reads for
    ''' this option.
    ''' </summary>
    Private Sub rbrecSquire_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrecSquire.CheckedChanged
        grbSub.Visible = True
        txtRate1Rec.Visible = True
        txtlen1Rec.Visible = True
        chkHeightRec.Visible = False
        chkLengthRec.Visible = False
        txtlen2Rec.Visible = False
        txtRate2Rec.Visible = False
        lblenRec.Visible = True
        lbRateRec.Visible = True
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Only hides the send panel; the data already loaded stays as it is.
        panelSendToRec.Visible = False
    End Sub
End Class
