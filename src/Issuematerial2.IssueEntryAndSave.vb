' Lets the user build a list of materials to issue, edit it and save it, updating stock as it does
' so. It can also save a single map record, or show what was already issued to a party on a slip,
' with totals grouped by material. Entry rows live in ListView1save. The form-level fields
' index_s, ind, i, len, z and matArr1 carry selection, counts and totals between event handlers.
' The button captions "&Add"/"&Update" and "Show Issued &Materials"/"Hide" serve as mode flags
' that other handlers test. In issued mode show_Issued fills matArr1 through seperateMaterial, and
' show_details later reads it back.
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
#End Region

    ''' <summary>
    ''' Validation runs first. check() returns True when a header field is missing, and
    ''' found_duplicate() returns True when the user declines a repeated row. Only after both pass
    ''' is anything added or changed.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If check() = True Then Exit Sub
        If found_duplicate() = True Then Exit Sub
        Try
            ' The caption is the mode. A row click switches it to "&Update", so this branch writes
            ' the fields back into the row at index_s that ListView1save_MouseClick loaded.
            If btnAdd.Text = "&Add" Then
                Call add_List()
            ElseIf btnAdd.Text = "&Update" Then
                ListView1save.Items(index_s).Text = cmbmaterial.Text
                ListView1save.Items(index_s).SubItems(1).Text = cmbsubmaterial.Text
                ListView1save.Items(index_s).SubItems(2).Text = txtqnty.Text
                ListView1save.Items(index_s).SubItems(3).Text = txtcolor.Text
                ListView1save.Items(index_s).SubItems(4).Text = txtrate.Text
                btnAdd.Text = "&Add"
                ' An update leaves the function here, so only a fresh add goes on to take the
                ' picked row out of ListView4.
                Exit Sub
            End If
        Catch ex As Exception
            ' If an exception is raised while adding or updating, the form returns to add mode and
            ' still reaches the ListView4 step below.
            btnAdd.Text = "&Add"
        End Try
        Dim indexes As System.Windows.Forms.ListView.SelectedIndexCollection = ListView4.SelectedIndices
        Dim index As Integer
        ' The empty loop only moves index to the last selected position. A failed RemoveAt is
        ' caught and ignored.
        For Each index In indexes
        Next index
        Try
            ListView4.Items.RemoveAt(index)
        Catch ex As Exception
        End Try
        cmbmaterial.Focus()
        btnAdd.Text = "&Add"
    End Sub
    ''' <summary>
    ''' A row counts as a repeat when its material, sub-material and colour columns (0, 1 and 3) all
    ''' match the fields. The result is True only when the user answers No. Each Yes keeps scanning,
    ''' so several matches ask several times. In update mode the row being edited matches itself
    ''' unless one of those fields was changed.
    ''' </summary>
    Function found_duplicate() As Boolean
        For i As Integer = 0 To ListView1save.Items.Count - 1
            If cmbmaterial.Text = ListView1save.Items(i).Text And _
                cmbsubmaterial.Text = ListView1save.Items(i).SubItems(1).Text And _
                txtcolor.Text = ListView1save.Items(i).SubItems(3).Text Then
                If MsgBox("This Material and SubMaterial already Exists.Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Private Sub ListView1save_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1save.MouseClick
        ' The issued lines and their totals shown for review are not entry lines to edit.
        If btnshowissuedmate.Text = "Hide" Then Exit Sub
        ' Selection is single-row in practice. The loop leaves index_s on the clicked row, and
        ' btnAdd_Click later writes the update to that row.
        indexes_s = ListView1save.SelectedIndices
        For Each index_s In indexes_s
            cmbmaterial.Text = ListView1save.Items(index_s).Text
            cmbsubmaterial.Text = ListView1save.Items(index_s).SubItems(1).Text
            txtqnty.Text = ListView1save.Items(index_s).SubItems(2).Text
            txtcolor.Text = ListView1save.Items(index_s).SubItems(3).Text
            txtrate.Text = ListView1save.Items(index_s).SubItems(4).Text
        Next index_s
        btnAdd.Text = "&Update"
    End Sub
    ''' <summary>
    ''' The empty loop leaves ind at the last selected index, or -1 when none is selected.
    ''' btnremove_Click removes the row at that index.
    ''' </summary>
    Private Sub ListView1save_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1save.SelectedIndexChanged
        ' This handler runs on every selection change, including when the selection is cleared, so
        ' ind is reset to -1 before the loop.
        index = ListView1save.SelectedIndices
        ind = -1
        For Each ind In index
        Next
    End Sub

    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' ind comes from ListView1save_SelectedIndexChanged, so -1 means no row is selected.
        If ind = -1 Then
            MsgBox("There are no data for delete", MsgBoxStyle.Information, "Blank Data")
        Else
            Try
                ListView1save.Items.RemoveAt(ind)
                ' i is the form's row counter. It goes down with each removed row and is set back
                ' to 0 after a save or on leaving issued mode.
                i = i - 1
                Try
                    ' The running total in Label14 is reduced by txtqnty. That box holds the
                    ' quantity last loaded by a row click, for example a total of 20 and a
                    ' quantity of 7.5 give 12.5. If either text is not numeric, the label keeps
                    ' its value.
                    Label14.Text = (CDbl(Label14.Text) * 1.0 - (CDbl(txtqnty.Text) * 1.0))
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MsgBox("There are no selected row for delete", MsgBoxStyle.Information, "No data")

            End Try

            btnAdd.Text = "&Add"
        End If
    End Sub

    ''' <summary>
    ''' No Return statement exists, so the result is always the default False, and btnissue_Click
    ''' does not read it. CheckBox1 switches the whole save to a single mapno insert. Otherwise
    ''' every list row is saved.
    ''' </summary>
    Function issue_save() As Boolean
        If check() = True Then Exit Function
        If CheckBox1.Checked = True Then
            Try
                Dim qry As String = "insert into mapno values(@dat,@slipno,@issueto,@mapno,@qlty,@desgn,@color,@siz,@sno)"
                Dim com As New MySqlCommand(qry, con)
                com.Parameters.AddWithValue("@dat", cmbdate.Text)
                com.Parameters.AddWithValue("@slipno", txtslipno.Text)
                com.Parameters.AddWithValue("@issueto", txtissueto.Text)
                com.Parameters.AddWithValue("@mapno", TextBox1.Text)
                com.Parameters.AddWithValue("@qlty", txtqlty.Text)
                com.Parameters.AddWithValue("@desgn", txtdesgn.Text)
                com.Parameters.AddWithValue("@color", txtcolor.Text)
                com.Parameters.AddWithValue("@siz", txtsiz.Text)
                com.Parameters.AddWithValue("@sno", txtsno.Text)
                com.ExecuteNonQuery()
            Catch ex As Exception
                ' A duplicate-key error from MySQL gets its own message. Any other failure shows
                ' the exception text. In both cases nothing further runs.
                MsgBox(If(TypeOf ex Is MySqlException AndAlso CType(ex, MySqlException).Number = MySqlErrorCode.DuplicateKeyEntry, "This Map No allready Exist", ex.Message), MsgBoxStyle.Information, "allready Saved")
                Exit Function
            End Try
            MsgBox("Map Record saved", MsgBoxStyle.Information, "Saved")
            Exit Function
        End If
        If ListView1save.Items.Count = 0 Then
            MsgBox("There are no data for Save Material in List", MsgBoxStyle.Information, "No data")
            Exit Function
        End If
        Dim tr As MySqlTransaction = Nothing
        Try
            ' Each item is inserted and then its stock is updated, all in one transaction. An
            ' exception stops the loop at the failing item, rolls back the earlier items and
            ' leaves the list filled.
            tr = con.BeginTransaction()
            For i As Integer = 0 To ListView1save.Items.Count - 1
                Dim qry As String = "insert into issuedmaterial values(@issueto,@ordno,@slipno,@invoice,@dat,@material,@submaterial,@qnty,@color,@rate,0)"
                Dim com As New MySqlCommand(qry, con, tr)
                com.Parameters.AddWithValue("@issueto", txtissueto.Text)
                com.Parameters.AddWithValue("@ordno", txtordno.Text)
                com.Parameters.AddWithValue("@slipno", txtslipno.Text)
                com.Parameters.AddWithValue("@invoice", txtinvoice.Text)
                com.Parameters.AddWithValue("@dat", cmbdate.Text)
                com.Parameters.AddWithValue("@material", ListView1save.Items(i).Text)
                com.Parameters.AddWithValue("@submaterial", ListView1save.Items(i).SubItems(1).Text)
                com.Parameters.AddWithValue("@qnty", ListView1save.Items(i).SubItems(2).Text)
                com.Parameters.AddWithValue("@color", ListView1save.Items(i).SubItems(3).Text)
                com.Parameters.AddWithValue("@rate", ListView1save.Items(i).SubItems(4).Text)
                com.ExecuteNonQuery()
                Dim qry1 As String
                ' With CheckBox2 checked, stock is kept per lot in materials2. The row's colour
                ' column (SubItems(3)) supplies the lot number for both the select and the update.
                If CheckBox2.Checked = True Then
                    qry1 = "select quantity from materials2 where material=@material and submaterial=@submaterial and lotno=@lotno"
                Else
                    qry1 = "select quantity from materials where material=@material and submaterial=@submaterial"
                End If
                Dim com1 As New MySqlCommand(qry1, con, tr)
                com1.Parameters.AddWithValue("@material", ListView1save.Items(i).Text)
                com1.Parameters.AddWithValue("@submaterial", ListView1save.Items(i).SubItems(1).Text)
                If CheckBox2.Checked = True Then com1.Parameters.AddWithValue("@lotno", ListView1save.Items(i).SubItems(3).Text)
                Dim rdr As MySqlDataReader = com1.ExecuteReader
                Dim q As Decimal
                ' If several stock rows match, the quantity of the last one read is kept.
                While rdr.Read
                    q = rdr.GetString(0)
                End While
                rdr.Close()
                Dim qry2 As String
                ' The new stock is the current stock minus the issued quantity. For example, 50 in
                ' stock with 12.5 issued writes back 37.5. Nothing stops the result from going
                ' below zero.
                Dim resultantQnty As Decimal = (q * 1) - (ListView1save.Items(i).SubItems(2).Text * 1.0)
                If CheckBox2.Checked = True Then
                    qry2 = "update materials2 set quantity=@qnty where material=@material and submaterial=@submaterial and lotno=@lotno"
                Else
                    qry2 = "update materials set quantity=@qnty where material=@material and submaterial=@submaterial"
                End If
                Dim com2 As New MySqlCommand(qry2, con, tr)
                com2.Parameters.AddWithValue("@qnty", CStr(resultantQnty))
                com2.Parameters.AddWithValue("@material", ListView1save.Items(i).Text)
                com2.Parameters.AddWithValue("@submaterial", ListView1save.Items(i).SubItems(1).Text)
                If CheckBox2.Checked = True Then com2.Parameters.AddWithValue("@lotno", ListView1save.Items(i).SubItems(3).Text)
                com2.ExecuteNonQuery()
            Next
            tr.Commit()
            MsgBox("Record saved", MsgBoxStyle.Information, "Saved")
            ' The list and counter are cleared only after the commit succeeds, so after a rollback
            ' the rows remain for another attempt.
            ListView1save.Items.Clear()
            i = 0
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' The fields are checked in a fixed order, and the first empty one gets a message and focus.
    ''' When nothing is missing, the function ends without a Return and yields False. The map fields
    ''' are required only when CheckBox1 is checked.
    ''' </summary>
    Function check() As Boolean
        If txtissueto.Text = "" Then
            MsgBox("Please Enter data in Issue To field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtissueto.Focus()
            Return True
        ElseIf txtordno.Text = "" Then
            MsgBox("Please Enter data in Order No To field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtordno.Focus()
            Return True
        ElseIf txtslipno.Text = "" Then
            MsgBox("Please Enter data in Slip No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtslipno.Focus()
            Return True
        ElseIf txtinvoice.Text = "" Then
            MsgBox("Please Enter data in Invoice No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtinvoice.Focus()
            Return True
        ElseIf CheckBox1.Checked = True Then
            If txtsno.Text = "" Then
                MsgBox("Please Select Listvew Item in the list.", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                Return True
            End If
            If CheckBox1.Checked = True Then
                If TextBox1.Text = "" Then
                    MsgBox("Please Enter Map No data in field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                    TextBox1.Focus()
                    Return True
                ElseIf txtqlty.Text = "" Then
                    MsgBox("Please Enter txtqlty data in field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                    txtqlty.Focus()
                    Return True
                ElseIf txtdesgn.Text = "" Then
                    MsgBox("Please Enter txtdesgn data in field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                    txtdesgn.Focus()
                    Return True
                ElseIf txtcolor.Text = "" Then
                    MsgBox("Please Enter txtcolor data in field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                    txtcolor.Focus()
                    Return True
                ElseIf txtsiz.Text = "" Then
                    MsgBox("Please Enter txtsiz data in field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                    txtsiz.Focus()
                    Return True
                Else

                End If
            Else
            End If
        End If
    End Function

    Private Sub btnissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnissue.Click
        ' After each save attempt, whether it succeeded or not, the next challan number is
        ' proposed again.
        issue_save()
        invoiceno()
    End Sub

    ''' <summary>
    ''' Clicking again toggles between issued view and entry view. Entry view is restored with empty
    ''' entry columns, and the earlier entry rows are not brought back.
    ''' </summary>
    Function show_Issued() As Boolean
        Try
            If btnshowissuedmate.Text = "Show Issued &Materials" Then
                btnShowDetails.Enabled = True
                btnshowissuedmate.Text = "Hide"
                btnAdd.Enabled = False
                btnremove.Enabled = False
                ListView1save.Clear()
                ListView1save.Columns.Add("Date", 80)
                ListView1save.Columns.Add("Material", 100)
                ListView1save.Columns.Add("Sub Material", 100)
                ListView1save.Columns.Add("Quantity", 80)
                ListView1save.Columns.Add("G.P.No", 80)
                ' len and z must start at 0 here, because seperateMaterial searches rows 0..len
                ' and appends at z.
                len = 0
                z = 0
                Dim qryy As String = "select * from issuedmaterial where id=@id and slipno=@slipno"
                Dim comm0 As New MySqlCommand(qryy, con)
                comm0.Parameters.AddWithValue("@id", txtissueto.Text)
                comm0.Parameters.AddWithValue("@slipno", txtslipno.Text)
                ' The first query only counts matching rows, so that matArr1 can be sized. ReDim
                ' bounds are inclusive, giving len+1 rows with two columns each (name and total).
                Dim rdr0 As MySqlDataReader = comm0.ExecuteReader
                While rdr0.Read
                    len = len + 1
                End While
                rdr0.Close()
                ReDim matArr1(len, 1)
                Dim qry As String = "select dat,material,submaterial,quantity,challan from issuedmaterial where id=@id and slipno=@slipno"
                Dim comm As New MySqlCommand(qry, con)
                comm.Parameters.AddWithValue("@id", txtissueto.Text)
                comm.Parameters.AddWithValue("@slipno", txtslipno.Text)
                Dim rdr As MySqlDataReader = comm.ExecuteReader
                Dim i As Integer = 0
                While rdr.Read
                    ListView1save.Items.Add(rdr.GetString(0))
                    ListView1save.Items(i).SubItems.Add(rdr.GetString(1))
                    ListView1save.Items(i).SubItems.Add(rdr.GetString(2))
                    ListView1save.Items(i).SubItems.Add(rdr.GetString(3))
                    Try
                        ' If reading the challan column fails, for example when it is NULL, the
                        ' grouping call for that row is skipped as well. That row then shows in
                        ' the list but not in the totals.
                        ListView1save.Items(i).SubItems.Add(rdr.GetString(4))
                        Call seperateMaterial(rdr.GetString(1), rdr.GetString(3))
                    Catch ex As Exception

                    End Try

                    i = i + 1
                End While
                rdr.Close()
            ElseIf btnshowissuedmate.Text = "Hide" Then
                btnShowDetails.Enabled = False
                btnAdd.Enabled = True
                btnremove.Enabled = True
                i = 0
                btnshowissuedmate.Text = "Show Issued &Materials"
                ListView1save.Clear()
                ListView1save.Columns.Add("Material", 100)
                ListView1save.Columns.Add("Sub Material", 180)
                ListView1save.Columns.Add("Quantity", 120)
                ListView1save.Columns.Add("Remark", 120)
            End If
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    Private Sub btnshowissuedmate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshowissuedmate.Click
        show_Issued()
    End Sub

    ''' <summary>
    ''' This works only after show_Issued has filled matArr1. The button is enabled only in issued
    ''' mode. It reuses the form-level z as its loop counter, and show_Issued resets it before the
    ''' next grouping.
    ''' </summary>
    Function show_details() As Boolean
        ListView1save.Clear()
        ListView1save.Columns.Add("Material", 160)
        ListView1save.Columns.Add("Quantity", 100)
        Try
            For z = 0 To matArr1.Length - 1
                ' Unused slots hold no name, so the first empty name marks the end of the grouped
                ' data. Any exception ends the listing without a message.
                If matArr1(z, 0) = "" Then
                    Exit For
                End If
                ListView1save.Items.Add(matArr1(z, 0))
                ListView1save.Items(z).SubItems.Add(matArr1(z, 1))
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Groups an issued row under the text before the first space of its material name and adds its
    ''' quantity to that group's total. For example, "Wool Red" 5, "Wool Blue" 3 and "Cotton" 2 give
    ''' Wool 8 and Cotton 2.
    ''' </summary>
    Function seperateMaterial(ByVal mat As String, ByVal qnty As Decimal) As Boolean
        Dim matNam As String
        Dim charArray(100) As Char
        Dim i As Integer
        Dim j As Integer
        Dim matched As Boolean = False
        Dim chkM As Boolean = False

        charArray = mat.ToCharArray
        For i = 0 To charArray.Length - 1
            ' A name with no space, or one starting with a space (where i is 0 and the inner loop
            ' does not run), leaves chkM False, and the whole name is then used.
            If charArray(i) = " " Then
                For j = 0 To i - 1
                    matNam = matNam + charArray(j)
                    chkM = True
                Next
                Exit For
            End If
        Next
        If chkM = False Then matNam = mat
        For i = 0 To len
            If matArr1(i, 0) = matNam Then
                matArr1(i, 1) = matArr1(i, 1) + (qnty)
                matched = True
                Exit For
            End If
        Next
        ' A new group goes into the next free slot z. Because len+1 slots exist for len rows,
        ' there is always room.
        If matched = False Then
            matArr1(z, 0) = matNam
            matArr1(z, 1) = qnty
            z = z + 1
        End If

    End Function
    Private Sub btnShowDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowDetails.Click
        Call show_details()
    End Sub

    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        ' Only letters are blocked. Digits, punctuation such as the decimal point, and control
        ' keys like Backspace pass through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the edit form closes, so Focus runs only after the dialog is gone.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim obj As New Editissuematerials
        obj.ShowDialog()
        obj.Focus()
    End Sub

    ''' <summary>
    ''' Fills the party picker with contractor id, name and street. issTo records which party table
    ''' the chosen id belongs to.
    ''' </summary>
    Private Sub rbContractor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbContractor.CheckedChanged
        list2ID.Items.Clear()
        panelid.Visible = True
        panelid.Location = New Point(11, 38)
        Dim i As Integer = 0
        Dim qry As Object = "select cid, nam, street from contractor"
        Dim com As New MySqlCommand(qry, con)
        Dim rdr As MySqlDataReader = com.ExecuteReader()

        Try
            While rdr.Read()
                list2ID.Items.Add(rdr.GetString(0))
                list2ID.Items(i).SubItems.Add(rdr.GetString(1))
                list2ID.Items(i).SubItems.Add(rdr.GetString(2))
                i = i + 1
            End While
            rdr.Close()
            ' Here issTo is set only after all rows are read without error.
            ' rbFinisher_CheckedChanged sets its value even when reading fails.
            issTo = "contractor"
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Sub

    Private Sub rbFinisher_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFinisher.CheckedChanged
        list2ID.Items.Clear()
        panelid.Visible = True
        panelid.Location = New Point(11, 38)
        Dim i As Integer = 0
        Try
            Dim qryy As String = "select fid,nam,street from finisher"
            Dim comm As New MySqlCommand(qryy, con)
            Dim rdr As MySqlDataReader = comm.ExecuteReader()
            While rdr.Read()
                list2ID.Items.Add(rdr.GetString(0))
                list2ID.Items(i).SubItems.Add(rdr.GetString(1))
                list2ID.Items(i).SubItems.Add(rdr.GetString(2))
                i = i + 1
            End While
            rdr.Close()
        Catch ex As Exception
        End Try
        issTo = "finisher"
    End Sub


    ''' <summary>
    ''' This uses the same letter filter as txtqnty_KeyPress. Having no Handles clause, it runs only
    ''' once attached with AddHandler.
    ''' </summary>
    Private Sub txtordno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Proposes one more than the highest challan number. Any failure, including an empty table,
    ''' falls back to 1.
    ''' </summary>
    Public Function invoiceno()
        ' Multiplying by 1 makes MySQL compare challans as numbers. As text, "9" would rank above
        ' "10".
        Dim qry As Object = "select max(challan * 1) from issuedmaterial"
        Dim com As New MySqlCommand(qry, con)
        Dim rdr As MySqlDataReader = Nothing
        Try
            rdr = com.ExecuteReader()
            rdr.Read()
            Dim u As Integer = CInt(rdr.GetValue(0))
            txtinvoice.Text = u + 1
            rdr.Close()
        Catch ex As Exception
            txtinvoice.Text = 1
        Finally
            rdr.Close()
        End Try
    End Function

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        ' Printing needs the issued view, because that is the only mode in which ListView1save
        ' holds issued rows.
        If btnshowissuedmate.Text = "Hide" Then
            printToExcel()
        Else
            MsgBox("Please Click To The Show Issued Materials Button For Print", MsgBoxStyle.Information, "Selection")
            btnshowissuedmate.Focus()
        End If
    End Sub

End Class
