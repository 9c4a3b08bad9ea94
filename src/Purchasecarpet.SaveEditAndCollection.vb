Imports MySql.Data.MySqlClient

Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    ' The same bodies as PakingList's: party ids from contractor, and the next carpet number after
    ' the last one in carpetno.
    Public Function aoto_nam()
        ' Each cid goes into both the drop-down list and its autocomplete source. Nothing is
        ' cleared here, so a caller that reloads clears the list first, as Button5 does.
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(cid) from contractor order by cid ", con).ExecuteReader
        While (dr.Read() = True)
            txtnameid.Items.Add(dr.GetString(0))
            txtnameid.AutoCompleteCustomSource.Add(dr.GetString(0))
        End While
        dr.Close()
    End Function
    Public Function auto_crptno()
        Dim crptno2 As String = ""
        ' Sorting on carpetno+0 makes MySQL compare the numbers as numbers, with the text as
        ' tie-breaker. The loop keeps only the last row read. With rows "9", "10" and "A1", the
        ' order is A1, 9, 10, so crptno2 ends as "10".
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(carpetno) from carpetno order by carpetno+0, carpetno", con).ExecuteReader
        While dr.Read() = True
            crptno2 = dr.GetValue(0)
        End While
        dr.Close()
        ' A last value that CDbl can read is raised by one, so "10" becomes 11. Otherwise it is
        ' shown unchanged. With an empty carpetno table, crptno2 stays "" and CDbl fails, so the
        ' box is left blank.
        Try
            txtcarpetno.Text = CDbl(crptno2) + 1
        Catch ex As Exception
            txtcarpetno.Text = crptno2
        End Try
    End Function

    ''' <summary>
    ''' Adds the item to the list: amount = area × rate, balance = amount less the penalty. With a
    ''' quantity above 1 the carpets get consecutive numbers from the one typed.
    ''' </summary>
    Private Sub btnaddlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddlist.Click
        ' The totals are worked out before the size check, so they change even when the add is
        ' refused. Area 12 at rate 50 gives 600.00; with a penalty of 25 the balance is 575.
        txttotal.Text = Format(Val(txtarea.Text) * Val(txtrate.Text), "0.00")
        txtbalance.Text = Val(txttotal.Text) - Val(txtremarks.Text)
        ' When check_size returns False, nothing is added and the entry fields keep their values.
        If check_size(cmbsiz.Text) = False Then Exit Sub
        ' Val of a blank or non-numeric quantity is 0, so the loop body never runs, yet clear_add
        ' still runs and Save is still enabled.
        For k As Integer = 1 To Val(txtqntt.Text)
            ' A returned carpet is already in purchase; any other must be new.
            If CheckBox1.Checked = False AndAlso check() = True Then Exit Sub
            ' CarpetNo takes the typed number before adddata_list is called, and the next number
            ' is worked out from it after the row is added.
            CarpetNo = txtcarpetno.Text
            ' If adddata_list does not return True, the sub stops. Rows added in earlier passes
            ' stay in the list, and clear_add is skipped.
            If adddata_list() <> True Then Exit Sub
            ' A numeric number is raised for the next pass: quantity 3 from 105 adds 105, 106 and
            ' 107 and leaves 108 in the box. A non-numeric number such as "A5" is not raised, so
            ' every pass uses it again.
            If IsNumeric(CarpetNo) Then txtcarpetno.Text = CDbl(CarpetNo) + 1
        Next
        clear_add()
        btnsavedata.Enabled = True
    End Sub

    ' Yard, Inch and Piece recalculate the area as Feet and Meter do; so does switching any unit option.
    Private Sub Rdyard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdyard.Click, RadioButton1.Click, rdpcs.Click, _
            radmeter.CheckedChanged, radfeet.CheckedChanged, Rdyard.CheckedChanged, RadioButton1.CheckedChanged, rdpcs.CheckedChanged
        ' A click raises both Click and CheckedChanged, and a switch raises CheckedChanged on the
        ' option turned off as well as the one turned on, so the area may be recalculated several
        ' times for one change.
        cmbsiz_TextChanged(sender, e)
    End Sub

    Private Sub BtnRemuv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemuv.Click
        ' Only the first selected row is removed. i is kept in step with the list, going down by
        ' one here and back to 0 after a save.
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        ListView1.Items.RemoveAt(ListView1.SelectedIndices(0))
        i = i - 1
    End Sub

    ''' <summary>
    ''' Saves each listed carpet into purchase and into the stock table chosen (in stock), and its
    ''' number into carpetno; with Return Carpet the carpet shown is returned instead.
    ''' </summary>
    Private Sub btnpanelSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpanelSave.Click
        ' With Return Carpet checked, none of the inserts below run and the list is left as it is.
        If CheckBox1.Checked = True Then
            return_carpet()
            Panelprinttype.Visible = False
            Exit Sub
        End If
        ' The table name is put into the SQL text at the stock insert. It only ever comes from
        ' these three literals, finishedstock being used when neither Raw nor Temporary is
        ' checked.
        Dim stock As String = "finishedstock"
        If RadioRaw.Checked = True Then
            stock = "rawstock"
        ElseIf RadioTemporary.Checked = True Then
            stock = "tempstock"
        End If
        ' "I" is saved when none of Meter, Feet, Yard or Piece is checked.
        Dim unitName As String = "I"
        If radmeter.Checked = True Then
            unitName = "M"
        ElseIf radfeet.Checked = True Then
            unitName = "F"
        ElseIf Rdyard.Checked = True Then
            unitName = "Y"
        ElseIf rdpcs.Checked = True Then
            unitName = "P"
        End If
        Try
            ' One command serves all three inserts for a row, and its parameters add up as it
            ' goes. @rejected is added only after the purchase insert, and it is used only by the
            ' stock insert.
            For Each itm As ListViewItem In ListView1.Items
                ' The values are positional, so their order must match the purchase table's
                ' columns. Area (5), amount (7) and balance (11) are not saved. Order, date,
                ' challan, supplier, weight and sno come from the form and are the same for every
                ' row.
                Dim cmd As New MySqlCommand("insert into purchase values(@osno,@dat,@challan,@baleno,@sid,@quality,@design,@siz,@color,@rate,@len,@remarks,@shape,@remark,@weight,@yearcod,@sno)", con)
                cmd.Parameters.AddWithValue("@osno", txtorderno.Text)
                cmd.Parameters.AddWithValue("@dat", cmbdat.Text)
                cmd.Parameters.AddWithValue("@challan", txtchallan.Text)
                cmd.Parameters.AddWithValue("@baleno", itm.Text)
                cmd.Parameters.AddWithValue("@sid", txtnameid.Text)
                cmd.Parameters.AddWithValue("@quality", itm.SubItems(1).Text)
                cmd.Parameters.AddWithValue("@design", itm.SubItems(2).Text)
                cmd.Parameters.AddWithValue("@siz", itm.SubItems(3).Text)
                cmd.Parameters.AddWithValue("@color", itm.SubItems(4).Text)
                cmd.Parameters.AddWithValue("@rate", itm.SubItems(6).Text)
                cmd.Parameters.AddWithValue("@len", unitName)
                cmd.Parameters.AddWithValue("@remarks", itm.SubItems(10).Text)
                cmd.Parameters.AddWithValue("@shape", itm.SubItems(9).Text)
                cmd.Parameters.AddWithValue("@remark", itm.SubItems(13).Text)
                cmd.Parameters.AddWithValue("@weight", txtweight.Text)
                cmd.Parameters.AddWithValue("@yearcod", itm.SubItems(12).Text)
                cmd.Parameters.AddWithValue("@sno", txtsrno.Text)
                cmd.ExecuteNonQuery()
                ' Each carpet becomes one stock row, with a literal 1 in its eighth column and the
                ' same unit code as the purchase row.
                cmd.CommandText = "insert into " & stock & " values(@osno,@baleno,@quality,@design,@siz,@color,@shape,1,@len,@rejected,@remark,@dat,@sno)"
                cmd.Parameters.AddWithValue("@rejected", itm.SubItems(8).Text)
                cmd.ExecuteNonQuery()
                ' A failed carpetno insert is ignored and the loop goes on. A failure in either of
                ' the first two inserts jumps to the error message instead, leaving rows already
                ' saved in the tables and the whole list on screen.
                Try
                    cmd.CommandText = "insert into carpetno values(@baleno)"
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            ' The list, counter and Save button are reset only after every row is saved.
            ' auto_crptno then reads carpetno, which now holds the new numbers, so the next number
            ' follows them.
            MsgBox("Data Saved Successfully", MsgBoxStyle.Information, "Saved")
            ListView1.Items.Clear()
            i = 0
            Panelprinttype.Visible = False
            btnsavedata.Enabled = False
            SetNextChallan()
            auto_crptno()
        Catch ex As Exception
            MsgBox("Error while saving data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New Contractor
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Unlike the Contractor and collection forms, which open with ShowDialog, purchasematerial
        ' opens with Show, so this form stays usable while it is open.
        Dim f As New purchasematerial
        f.Show()
    End Sub

    Private Sub btnCreateCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCollection.Click
        Dim f As New createCollection
        f.ShowDialog()
    End Sub

    ' Reloads the masters (after Create ID / Create Master).
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The lists are emptied first so that loadAll and aoto_nam refill them from the database
        ' without duplicates.
        cmbquality.Items.Clear()
        cmbdesign.Items.Clear()
        cmbsiz.Items.Clear()
        cmbcolor.Items.Clear()
        loadAll()
        txtnameid.Items.Clear()
        aoto_nam()
    End Sub

    ' Shows the design picture of the quality / design / colour entered (DesignImage, where a picture can be loaded).
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Colour may be left blank; only quality and design are required.
        If cmbquality.Text = "" Or cmbdesign.Text = "" Then
            MsgBox("Please Fill quality,Design", MsgBoxStyle.Exclamation, "Define quality, Design")
            cmbquality.Focus()
            Exit Sub
        End If
        ' The trimmed values are stored in Aq, Ad and Ac before DesignImage is created.
        Aq = Trim(cmbquality.Text)
        Ad = Trim(cmbdesign.Text)
        Ac = Trim(cmbcolor.Text)
        Dim f As New DesignImage
        f.ShowDialog()
    End Sub

    ' Switching to Return Carpet loads the carpet shown, as its Enter does.
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecking does nothing, so the values loaded for the return stay in the fields.
        If CheckBox1.Checked = True Then load_data()
    End Sub

    ' The title: a click on it has nothing to do.
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        txtchallan.Focus()
    End Sub

    ' The carpet picked in the list opens in the panel; ind keeps its row for Update and Delete.
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        ' ind is the first selected row. Update writes back to that row even if the selection is
        ' later cleared.
        ind = ListView1.SelectedIndices(0)
        cmbPquality.Text = ListView1.Items(ind).SubItems(1).Text
        cmbPdesign.Text = ListView1.Items(ind).SubItems(2).Text
        cmbPsize.Text = ListView1.Items(ind).SubItems(3).Text
        cmbPcolor.Text = ListView1.Items(ind).SubItems(4).Text
        txtPrate.Text = ListView1.Items(ind).SubItems(6).Text
        cmbPshape.Text = ListView1.Items(ind).SubItems(9).Text
        Panel12.Visible = True
        Panel12.Enabled = True
    End Sub

    ' While the panel is open it follows the carpet picked.
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' When the selection is cleared, the double-click handler exits at once, so the panel and
        ' ind keep the last carpet.
        If Panel12.Visible = True Then ListView1_DoubleClick(sender, e)
    End Sub

    ' Writes the panel back into the carpet's row; area, amount and net are worked out again as Add does.
    Private Sub btnPupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPupdate.Click
        If cmbPsize.Text = "" Then
            MsgBox("Size Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            cmbPsize.Focus()
            Exit Sub
        End If
        ' The size is checked again here, since the check on leaving the box does not stop the
        ' update.
        If check_size(cmbPsize.Text) = False Then Exit Sub
        Dim itm As ListViewItem = ListView1.Items(ind)
        ' calculateArea is called with the caption of the checked unit. The area written below is
        ' cAREA as it stands after this loop, so with no unit checked it is the last area worked
        ' out.
        For Each unit As RadioButton In GroupBox1.Controls
            If unit.Checked = True Then calculateArea(cmbPsize.Text, unit.Text)
        Next
        itm.SubItems(1).Text = cmbPquality.Text
        itm.SubItems(2).Text = cmbPdesign.Text
        itm.SubItems(3).Text = cmbPsize.Text
        itm.SubItems(4).Text = cmbPcolor.Text
        itm.SubItems(5).Text = cAREA
        itm.SubItems(6).Text = Format(Val(txtPrate.Text), "0.00")
        ' Area 12 at rate 50 writes 600.00. The penalty in column 10 is kept, so with 25 the
        ' balance in column 11 becomes 575.
        itm.SubItems(7).Text = Format(cAREA * Val(txtPrate.Text), "0.00")
        itm.SubItems(9).Text = cmbPshape.Text
        itm.SubItems(11).Text = Val(itm.SubItems(7).Text) - Val(itm.SubItems(10).Text)
        Panel12.Visible = False
    End Sub

    Private Sub btnPdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdelete.Click
        ' This removes the row selected in the list, which, with the panel following the
        ' selection, is the carpet shown; ind itself is not used.
        BtnRemuv_Click(sender, e)
        Panel12.Visible = False
    End Sub

    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        Panel12.Visible = False
    End Sub

    Private Sub cmbPsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPsize.LostFocus
        ' The result is not used here; Update runs the check again before writing.
        check_size(cmbPsize.Text)
    End Sub

    ' The collection chosen lists its quality / design / size / colour / shape rows to pick from (ListView2).
    Private Sub cmbCollectionNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCollectionNo.SelectedIndexChanged
        ListView2.Items.Clear()
        Dim cmd As New MySqlCommand("select quality,design,siz,color,shape from collection where collectionno=@collectionno", con)
        cmd.Parameters.AddWithValue("@collectionno", cmbCollectionNo.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            ' The first column, quality, is the item text, and subitems 1 to 4 hold design, size,
            ' colour and shape, the order ListView2_Click reads them back in.
            Dim itm As ListViewItem = ListView2.Items.Add(dr.GetString(0))
            For c As Integer = 1 To 4
                itm.SubItems.Add(dr.GetString(c))
            Next
        End While
        dr.Close()
        ' A collection with no rows leaves the list hidden.
        ListView2.Visible = ListView2.Items.Count > 0
    End Sub

    Private Sub cmbCollectionNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCollectionNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter loads the collection typed without waiting for a selection, then moves to the
            ' list so a row can be picked with the keys.
            cmbCollectionNo_SelectedIndexChanged(sender, e)
            ListView2.Focus()
        End If
    End Sub

    ' collectionIndex keeps the last row picked in the collection's list.
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        collectionIndexes = ListView2.SelectedIndices
        ' The loop leaves collectionIndex at the last selected index. With nothing selected it
        ' does not run, so collectionIndex keeps the row picked before.
        For Each collectionIndex In collectionIndexes
        Next
    End Sub

    ' The row picked fills quality, design, size, colour and shape.
    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click
        ' This reads the row that SelectedIndexChanged stored, so a click with nothing newly
        ' selected fills in the previous row again.
        cmbquality.Text = ListView2.Items(collectionIndex).Text
        cmbdesign.Text = ListView2.Items(collectionIndex).SubItems(1).Text
        cmbsiz.Text = ListView2.Items(collectionIndex).SubItems(2).Text
        cmbcolor.Text = ListView2.Items(collectionIndex).SubItems(3).Text
        cmbShape.Text = ListView2.Items(collectionIndex).SubItems(4).Text
    End Sub

    Private Sub ListView2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.LostFocus, ListView2.DoubleClick
        ' On a double-click, the first click has already filled the fields before the list hides.
        ListView2.Visible = False
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Escape Then
            ListView2.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter fills the fields from the stored row as a click does, then goes on to the size
            ' box.
            ListView2_Click(sender, e)
            ListView2.Visible = False
            cmbsiz.Focus()
        End If
    End Sub

    ' The supplier's name shows beside the box; con1, as this can come while a reader is open on con.
    Private Sub txtnameid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnameid.SelectedIndexChanged
        ' ExecuteScalar gives Nothing for an unknown cid, which leaves the name label blank.
        con1.Open()
        Dim cmd As New MySqlCommand("select nam from contractor where cid=@cid", con1)
        cmd.Parameters.AddWithValue("@cid", txtnameid.Text)
        id_nam.Text = cmd.ExecuteScalar()
        con1.Close()
    End Sub

    Private Sub txtnameid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnameid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter looks up the name of whatever is typed, even when it was not picked from the
            ' list.
            txtnameid_SelectedIndexChanged(sender, e)
            txtorderno.Focus()
        End If
    End Sub

    ' Leaving the carpet number tidies it as Enter does (and with Return Carpet loads the carpet).
    Private Sub txtcarpetno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarpetno.Leave
        ' " a12 " becomes "A12" before any lookup.
        txtcarpetno.Text = Trim(txtcarpetno.Text).ToUpper
        If CheckBox1.Checked = True Then load_data()
    End Sub

    ' Amount = area x rate, balance = amount less the penalty (txtremarks), as Add works them out.
    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged, txtrate.LostFocus
        ' Only the amount is set here. Its own TextChanged then updates the balance, so one rate
        ' change updates both.
        txttotal.Text = Format(Val(txtarea.Text) * Val(txtrate.Text), "0.00")
    End Sub

    Private Sub txttotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttotal.TextChanged, txttotal.LostFocus, _
            txtremarks.TextChanged, txtremarks.LostFocus
        ' Val reads only the leading number, so a penalty typed as "25abc" counts as 25, and a
        ' blank counts as 0.
        txtbalance.Text = Val(txttotal.Text) - Val(txtremarks.Text)
    End Sub

    Private Sub RadioRaw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRaw.CheckedChanged
        ' Only Raw moves focus to the panel's Save button; the other stock options do not.
        btnpanelSave.Focus()
    End Sub

    ' Enter moves on through the entry: date, name, (order, challan, carpet no, year code), quality, design, colour,
    ' size, std. size, shape, rate, total, penalty, weight, quantity, remarks, Add, and back to the carpet no.
    Private Sub cmbdat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdat.KeyDown
        ' The steps between name, order, challan and carpet number are handled at txtnameid's
        ' Enter and outside this file.
        If e.KeyCode = Keys.Enter Then txtnameid.Focus()
    End Sub

    Private Sub cmbyearcod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbyearcod.KeyDown
        If e.KeyCode = Keys.Enter Then cmbquality.Focus()
    End Sub

    Private Sub cmbquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbquality.KeyDown
        If e.KeyCode = Keys.Enter Then cmbdesign.Focus()
    End Sub

    Private Sub cmbdesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdesign.KeyDown
        If e.KeyCode = Keys.Enter Then cmbcolor.Focus()
    End Sub

    Private Sub cmbcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcolor.KeyDown
        ' The step from size to standard size is not handled in this file.
        If e.KeyCode = Keys.Enter Then cmbsiz.Focus()
    End Sub

    Private Sub cmbstdsiz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbstdsiz.KeyDown
        If e.KeyCode = Keys.Enter Then cmbShape.Focus()
    End Sub

    Private Sub cmbShape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbShape.KeyDown
        If e.KeyCode = Keys.Enter Then txtrate.Focus()
    End Sub

    Private Sub txttotal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttotal.KeyDown
        If e.KeyCode = Keys.Enter Then txtremarks.Focus()
    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then txtweight.Focus()
    End Sub

    Private Sub txtweight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtweight.KeyDown
        If e.KeyCode = Keys.Enter Then txtqntt.Focus()
    End Sub

    Private Sub txtqntt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqntt.KeyDown
        If e.KeyCode = Keys.Enter Then txtremark.Focus()
    End Sub

    Private Sub txtremark_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremark.KeyDown
        If e.KeyCode = Keys.Enter Then btnaddlist.Focus()
    End Sub

    Private Sub btnaddlist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnaddlist.KeyDown
        ' Going back to the carpet number makes the next entry start there, with the number left
        ' by Add.
        If e.KeyCode = Keys.Enter Then txtcarpetno.Focus()
    End Sub
End Class
