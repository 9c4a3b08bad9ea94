' Lets the user browse, correct or remove rows of one of four tables (maporder, maprec, mapissu,
' mapretweav), grouped by gpno, the challan number. The checked radio button chooses the table for
' every query. On load the global rbutn picks and shows one radio, and load_chno fills cmbchno
' with that table's distinct gpno values. Choosing one puts its id into cmbname and txtchngid,
' Button1 lists that gpno's rows in listview1, and selecting a row copies its values into the edit
' boxes. Update and delete find the database row by the values still shown in the list row, write
' or remove it, repeat the change in the map table when maprec is chosen, then reload the list and
' clear the boxes.
Imports MySql.Data.MySqlClient

Public Class Edit_Map_Details2
    ''' <summary>
    ''' Selected rows of listview1, refreshed on each selection change and read only inside
    ''' listview1_SelectedIndexChanged.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Form-level row index, set by the For Each in listview1_SelectedIndexChanged. update_map and
    ''' delete_data set it from the selected row and read it to find the row whose original values
    ''' form the WHERE clause; the local i inside lodchno does not touch it.
    ''' </summary>
    Dim i As Integer
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills listview1 with each row of the chosen table whose gpno equals cmbchno.Text, ordered by
    ''' tno. Column 0 becomes the item text, and columns 5, 6, 7, 8, 9, 3, 11, 13 and 4 become
    ''' sub-items 1 to 9 in that order, so sub-item k is not column k. update_map, delete_data and
    ''' the selection handler all rely on this mapping.
    ''' </summary>
    Function lodchno() As Boolean
        ' The message does not return, so the query below still runs, with the empty text as gpno.
        If cmbchno.Text = "" Then
            MsgBox("Please select Challan No")
        End If
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Try
            ' Clearing first makes item indexes start at 0 again, which the counter i relies on to
            ' address the row just added.
            listview1.Items.Clear()
            Dim da As String
            ' Holds the index of the item just added; it stays equal to Items.Count - 1 because
            ' each pass of the loop adds exactly one item.
            Dim i As Integer = 0
            If RadioButton1.Checked = True Then
                da = "select * from maporder where gpno=@gpno order by tno"
            Else
                If RadioButton2.Checked = True Then
                    da = "select * from maprec where gpno=@gpno order by tno"
                Else
                    If RadioButton3.Checked = True Then
                        da = "select * from mapissu where gpno=@gpno order by tno"
                    Else
                        If RadioButton4.Checked = True Then
                            da = "select * from mapretweav where gpno=@gpno order by tno"
                        End If
                    End If
                End If
            End If

            cmd = New MySqlCommand(da, con)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            ' The reader holds con until it is closed, and Connector/NET allows only one open
            ' reader per connection, so it must be closed before con runs another command.
            dr = cmd.ExecuteReader
            While dr.Read()

                ' GetString throws on a NULL column; the exception ends the loop in the Catch, and
                ' the rows already added stay in the list.
                listview1.Items.Add(dr.GetString(0))
                listview1.Items(i).SubItems.Add(dr.GetString(5))
                listview1.Items(i).SubItems.Add(dr.GetString(6))
                listview1.Items(i).SubItems.Add(dr.GetString(7))
                listview1.Items(i).SubItems.Add(dr.GetString(8))
                listview1.Items(i).SubItems.Add(dr.GetString(9))
                listview1.Items(i).SubItems.Add(dr.GetString(3))
                listview1.Items(i).SubItems.Add(dr.GetString(11))
                listview1.Items(i).SubItems.Add(dr.GetString(13))
                ' Column 4 is read with GetValue rather than GetString. This sub-item 9 is what
                ' update_map matches as tno, and what the selection handler copies to txtmpno.
                listview1.Items(i).SubItems.Add(dr.GetValue(4))
                i = i + 1
            End While
            dr.Close()

        Catch ex As Exception
            ' Exceptions are dropped without a message; closing the reader here frees con for
            ' later commands.
            If dr IsNot Nothing Then dr.Close()
        End Try

    End Function


    ''' <summary>
    ''' Lists rows for whatever is in cmbchno.Text, so a typed challan number works as well as one
    ''' picked from the drop-down.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lodchno()
    End Sub
    ''' <summary>
    ''' Reloads cmbchno's drop-down and its auto-complete source with the chosen table's distinct
    ''' gpno values, after clearing both lists and the current text. Each value goes into both
    ''' lists, so typing completes to the same entries the drop-down offers.
    ''' </summary>
    Function load_chno() As Boolean
        Dim dr As MySqlDataReader = Nothing
        Try
            cmbchno.Items.Clear()
            cmbchno.Text = ""
            cmbchno.AutoCompleteCustomSource.Clear()
            Dim cmd As MySqlCommand
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "select distinct(gpno) from maporder order by gpno"
            Else
                If RadioButton2.Checked = True Then
                    sql = "select distinct(gpno) from maprec order by gpno,tno"
                Else
                    If RadioButton3.Checked = True Then
                        sql = "select distinct(gpno) from mapissu order by gpno"
                    Else
                        If RadioButton4.Checked = True Then
                            sql = "select distinct(gpno) from mapretweav order by gpno"
                        End If
                    End If
                End If
            End If
            cmd = New MySqlCommand(sql, con)
            dr = cmd.ExecuteReader
            While dr.Read
                cmbchno.Items.Add(dr.GetString(0))
                cmbchno.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            ' If the query fails, the combo stays empty, since its lists were cleared before the
            ' query ran.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the id stored with the chosen gpno. Each row overwrites both boxes, so with several
    ''' rows they end up with the id of the last row the server returns, since the query has no
    ''' ORDER BY. With no rows they keep their earlier values. cmbname then serves as the original
    ''' id that update and delete match on, while txtchngid holds the id update_map writes, so
    ''' editing txtchngid moves the row to another id.
    ''' </summary>
    Private Sub cmbchno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbchno.SelectedIndexChanged
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim cmd As MySqlCommand
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "select id from maporder where gpno=@gpno"
            Else
                If RadioButton2.Checked = True Then
                    sql = "select id from maprec where gpno=@gpno"
                Else
                    If RadioButton3.Checked = True Then
                        sql = "select id from mapissu where gpno=@gpno"
                    Else
                        If RadioButton4.Checked = True Then
                            sql = "select id from mapretweav where gpno=@gpno"
                        End If
                    End If
                End If
            End If
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                cmbname.Text = dr.GetString(0)
                txtchngid.Text = dr.GetString(0)
            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' rbutn 5, 6, 7 or 8 shows and checks RadioButton1, 2, 3 or 4 respectively; any other value
    ''' leaves the radios as the designer set them.
    ''' </summary>
    Private Sub Edit_Map_Details2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If rbutn = 5 Then
            RadioButton1.Visible = True
            ' If this radio was unchecked, checking it raises its CheckedChanged handler, which
            ' already reloads cmbchno and clears the fields.
            RadioButton1.Checked = True
        Else
            If rbutn = 6 Then
                RadioButton2.Visible = True
                RadioButton2.Checked = True
            Else
                If rbutn = 7 Then
                    RadioButton3.Visible = True
                    RadioButton3.Checked = True
                Else
                    If rbutn = 8 Then
                        RadioButton4.Visible = True
                        RadioButton4.Checked = True
                    End If
                End If
            End If
        End If

        ' Called again so cmbchno is filled even when setting Checked changes nothing and no
        ' CheckedChanged handler runs.
        load_chno()
    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit boxes. With several rows selected, each pass
    ''' overwrites the boxes, leaving the last selected row's values. When the selection becomes
    ''' empty the loop body does not run, and the boxes keep their old contents. Sub-item 8 goes to
    ''' txtmapno and sub-item 9 to txtmpno, following the column order set in lodchno.
    ''' </summary>
    Private Sub listview1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listview1.SelectedIndexChanged
        index = listview1.SelectedIndices
        For Each i In index
            txtdate.Text = listview1.Items(i).Text
            txtqulty.Text = listview1.Items(i).SubItems(1).Text
            txtdesign.Text = listview1.Items(i).SubItems(2).Text
            txtcolor.Text = listview1.Items(i).SubItems(3).Text
            txtsiz.Text = listview1.Items(i).SubItems(4).Text
            txtqntity.Text = listview1.Items(i).SubItems(5).Text
            txtipo.Text = listview1.Items(i).SubItems(6).Text
            txtremark.Text = listview1.Items(i).SubItems(7).Text
            txtmapno.Text = listview1.Items(i).SubItems(8).Text
            txtmpno.Text = listview1.Items(i).SubItems(9).Text
        Next
    End Sub
    ''' <summary>
    ''' Deletes the first selected row of the chosen table after a confirmation. The WHERE values
    ''' come from the list row as loaded, not from the edit boxes, so edits typed since the
    ''' selection have no effect here. tno is not part of the match, so every row sharing gpno, id,
    ''' dat, qulty, design, color, siz and osno is deleted together.
    ''' </summary>
    Function delete_data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
        Else
            ' In Visual Basic a string compared with Nothing equals the empty string, so this
            ' catches blank text. cmbname must hold an id because it is part of the WHERE clause.
            If cmbchno.Text = Nothing Or cmbname.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")

            Else
                Dim s As String
                If listview1.SelectedIndices.Count = 0 Then
                    MsgBox("Please select a record!", MsgBoxStyle.Exclamation, "Blank fileds")
                    Exit Function
                End If
                ' Only the first selected row is used, even when several are selected.
                i = listview1.SelectedIndices(0)
                If MsgBox("Are you sure to delete record", vbYesNo) = vbNo Then
                    Exit Function
                End If
                Try
                    If RadioButton1.Checked = True Then
                        s = "delete from maporder where gpno=@gpno and id=@id and dat=@dat and qulty=@qulty and design=@design and color=@color and siz=@siz and osno=@osno"
                    Else
                        If RadioButton2.Checked = True Then
                            s = "delete from maprec where gpno=@gpno and id=@id and dat=@dat and qulty=@qulty and design=@design and color=@color and siz=@siz and osno=@osno"

                        Else
                            If RadioButton3.Checked = True Then
                                s = "delete from mapissu where gpno=@gpno and id=@id and dat=@dat and qulty=@qulty and design=@design and color=@color and siz=@siz and osno=@osno"
                            Else
                                If RadioButton4.Checked = True Then
                                    s = "delete from mapretweav where gpno=@gpno and id=@id and dat=@dat and qulty=@qulty and design=@design and color=@color and siz=@siz and osno=@osno"
                                End If
                            End If
                        End If
                    End If

                    Dim cmd As MySqlCommand = New MySqlCommand(s, con)
                    cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
                    cmd.Parameters.AddWithValue("@id", cmbname.Text)
                    cmd.Parameters.AddWithValue("@dat", listview1.Items(i).Text)
                    cmd.Parameters.AddWithValue("@qulty", listview1.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@design", listview1.Items(i).SubItems(2).Text)
                    cmd.Parameters.AddWithValue("@color", listview1.Items(i).SubItems(3).Text)
                    cmd.Parameters.AddWithValue("@siz", listview1.Items(i).SubItems(4).Text)
                    ' osno is matched against sub-item 6, which lodchno filled from column 3.
                    cmd.Parameters.AddWithValue("@osno", listview1.Items(i).SubItems(6).Text)
                    cmd.ExecuteNonQuery()
                    ' A maprec row also has a counterpart in the map table, whose columns are
                    ' named quality and colour. It is matched by the same date, quality, design,
                    ' colour and size, plus mapno equal to sub-item 9. This is a separate command,
                    ' so if it fails, the maprec delete above stays done and only the error
                    ' message is shown.
                    If RadioButton2.Checked = True Then
                        s = "delete from map where dat=@dat and quality=@quality and design=@design and colour=@colour and siz=@siz and mapno = @mapno"
                        Dim cmd1 As MySqlCommand = New MySqlCommand(s, con)
                        cmd1.Parameters.AddWithValue("@dat", listview1.Items(i).Text)
                        cmd1.Parameters.AddWithValue("@quality", listview1.Items(i).SubItems(1).Text)
                        cmd1.Parameters.AddWithValue("@design", listview1.Items(i).SubItems(2).Text)
                        cmd1.Parameters.AddWithValue("@colour", listview1.Items(i).SubItems(3).Text)
                        cmd1.Parameters.AddWithValue("@siz", listview1.Items(i).SubItems(4).Text)
                        cmd1.Parameters.AddWithValue("@mapno", listview1.Items(i).SubItems(9).Text)
                        cmd1.ExecuteNonQuery()
                    End If
                    ' Reloading rebuilds the list and clears the selection, so the next delete or
                    ' update needs a row selected again.
                    lodchno()
                    MsgBox("Record Deleted successfully", MsgBoxStyle.Information, "Deleted")
                    Call clear_Data()
                Catch ex As Exception
                    ' A failure of either delete lands here and skips both the reload and the
                    ' clearing of the boxes.
                    MsgBox("Error while Delete data", MsgBoxStyle.Information, "Deleted")
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' Rewrites the first selected row of the chosen table with the edit-box values after a
    ''' confirmation. The WHERE clause matches the row's original values from the list, including
    ''' tno, so every matched column can also be changed. For example, if the list row shows 12 as
    ''' sub-item 9 and txtmpno now holds 15, the query finds tno 12 and sets it to 15.
    ''' </summary>
    Function update_map() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")

        Else
            ' Only gpno is checked here, while delete_data also checks cmbname; cmbname still
            ' supplies @id for the match.
            If cmbchno.Text = Nothing Then
                MsgBox("Please Add Challan No fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else

                Dim s As String
                If listview1.SelectedIndices.Count = 0 Then
                    MsgBox("Please select a record!", MsgBoxStyle.Exclamation, "Blank fileds")
                    Exit Function
                End If
                i = listview1.SelectedIndices(0)
                If MsgBox("Are you sure to update record", vbYesNo) = vbNo Then
                    Exit Function
                End If

                Try
                    If RadioButton1.Checked = True Then
                        s = "update maporder set dat=@newdat,qulty=@newqulty,design=@newdesign,color=@newcolor,siz=@newsiz,pcs=@pcs,osno=@newosno,remarks=@remarks,id =@newid,tno =@newtno where gpno = @gpno and id = @id and dat = @dat and qulty = @qulty and design = @design and color = @color and siz = @siz and osno = @osno and tno = @tno"
                    Else
                        If RadioButton2.Checked = True Then
                            s = "update maprec set dat=@newdat,qulty=@newqulty,design=@newdesign,color=@newcolor,siz=@newsiz,pcs=@pcs,osno=@newosno,remarks=@remarks,id =@newid,tno =@newtno where gpno = @gpno and id = @id and dat = @dat and qulty = @qulty and design = @design and color = @color and siz = @siz and osno = @osno and tno = @tno"
                        Else
                            If RadioButton3.Checked = True Then
                                s = "update mapissu set dat=@newdat,qulty=@newqulty,design=@newdesign,color=@newcolor,siz=@newsiz,pcs=@pcs,osno=@newosno,remarks=@remarks,id =@newid,tno =@newtno where gpno = @gpno and id = @id and dat = @dat and qulty = @qulty and design = @design and color = @color and siz = @siz and osno = @osno and tno = @tno"
                            Else
                                If RadioButton4.Checked = True Then
                                    s = "update mapretweav set dat=@newdat,qulty=@newqulty,design=@newdesign,color=@newcolor,siz=@newsiz,pcs=@pcs,osno=@newosno,remarks=@remarks,id =@newid,tno =@newtno where gpno = @gpno and id = @id and dat = @dat and qulty = @qulty and design = @design and color = @color and siz = @siz and osno = @osno and tno = @tno"
                                End If
                            End If
                        End If
                    End If
                    Dim cmd As MySqlCommand = New MySqlCommand(s, con)
                    cmd.Parameters.AddWithValue("@newdat", txtdate.Text)
                    cmd.Parameters.AddWithValue("@newqulty", txtqulty.Text)
                    cmd.Parameters.AddWithValue("@newdesign", txtdesign.Text)
                    cmd.Parameters.AddWithValue("@newcolor", txtcolor.Text)
                    cmd.Parameters.AddWithValue("@newsiz", txtsiz.Text)
                    ' pcs and remarks are only written, never matched.
                    cmd.Parameters.AddWithValue("@pcs", txtqntity.Text)
                    cmd.Parameters.AddWithValue("@newosno", txtipo.Text)
                    cmd.Parameters.AddWithValue("@remarks", txtremark.Text)
                    ' The id is set from txtchngid, while @id below still matches the old id from
                    ' cmbname; both hold the same value after a gpno is chosen.
                    cmd.Parameters.AddWithValue("@newid", txtchngid.Text)
                    cmd.Parameters.AddWithValue("@newtno", txtmpno.Text)
                    cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
                    cmd.Parameters.AddWithValue("@id", cmbname.Text)
                    cmd.Parameters.AddWithValue("@dat", listview1.Items(i).Text)
                    cmd.Parameters.AddWithValue("@qulty", listview1.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@design", listview1.Items(i).SubItems(2).Text)
                    cmd.Parameters.AddWithValue("@color", listview1.Items(i).SubItems(3).Text)
                    cmd.Parameters.AddWithValue("@siz", listview1.Items(i).SubItems(4).Text)
                    cmd.Parameters.AddWithValue("@osno", listview1.Items(i).SubItems(6).Text)
                    ' Sub-item 9 carries the original tno; the new one comes from txtmpno above.
                    cmd.Parameters.AddWithValue("@tno", listview1.Items(i).SubItems(9).Text)
                    cmd.ExecuteNonQuery()
                    ' For maprec the map table gets the same change. Its row is found by the old
                    ' date, quality, design, colour, size and mapno, and mapno is set from
                    ' txtmpno, so both tables keep matching values. This is a second command, so a
                    ' failure here leaves the maprec update above in place.
                    If RadioButton2.Checked = True Then
                        s = "update map set dat=@newdat,quality=@newqulty,design=@newdesign,colour=@newcolor,siz=@newsiz,mapno =@newtno where dat = @dat and quality = @qulty and design = @design and colour = @color and siz = @siz and mapno = @tno"
                        Dim cmd1 As MySqlCommand = New MySqlCommand(s, con)
                        cmd1.Parameters.AddWithValue("@newdat", txtdate.Text)
                        cmd1.Parameters.AddWithValue("@newqulty", txtqulty.Text)
                        cmd1.Parameters.AddWithValue("@newdesign", txtdesign.Text)
                        cmd1.Parameters.AddWithValue("@newcolor", txtcolor.Text)
                        cmd1.Parameters.AddWithValue("@newsiz", txtsiz.Text)
                        cmd1.Parameters.AddWithValue("@newtno", txtmpno.Text)
                        cmd1.Parameters.AddWithValue("@dat", listview1.Items(i).Text)
                        cmd1.Parameters.AddWithValue("@qulty", listview1.Items(i).SubItems(1).Text)
                        cmd1.Parameters.AddWithValue("@design", listview1.Items(i).SubItems(2).Text)
                        cmd1.Parameters.AddWithValue("@color", listview1.Items(i).SubItems(3).Text)
                        cmd1.Parameters.AddWithValue("@siz", listview1.Items(i).SubItems(4).Text)
                        cmd1.Parameters.AddWithValue("@tno", listview1.Items(i).SubItems(9).Text)
                        cmd1.ExecuteNonQuery()
                    End If
                    ' Reached only when every update succeeded; otherwise the Catch leaves the
                    ' list and the boxes unchanged.
                    lodchno()
                    MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
                    Call clear_Data()
                Catch ex As Exception
                    MsgBox("Error while Update data", MsgBoxStyle.Information, "Updated")
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' Empties the row-detail boxes but keeps gpno and id, so another row of the same challan can
    ''' be picked right away.
    ''' </summary>
    Function clear_Data() As Boolean
        txtqulty.Text = ""
        txtdesign.Text = ""
        txtdate.Text = ""
        txtcolor.Text = ""
        txtsiz.Text = ""
        txtipo.Text = ""
        txtmpno.Text = ""
        txtmapno.Text = ""
        txtqntity.Text = ""
        txtremark.Text = ""

    End Function

    ''' <summary>
    ''' Empties the challan and id fields; the radio handlers call it when the table changes, so
    ''' values from the old table are not matched against the new one.
    ''' </summary>
    Function clear_Dt() As Boolean

        txtchngid.Text = ""
        cmbchno.Text = ""
        cmbname.Text = ""

    End Function
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        update_map()
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        delete_data()
    End Sub

    ''' <summary>
    ''' Radio handlers run on both checking and unchecking, so switching tables fires two of them
    ''' and reloads twice. Each reload reads whichever radio is checked at that moment. The call
    ''' order differs from the other three handlers, but load_chno does not touch cmbname or
    ''' txtchngid, so the end state is the same.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        clear_Dt()
        load_chno()
        listview1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Same reload and clearing as RadioButton4's handler, with the list emptied before the challan
    ''' and id fields.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        load_chno()
        listview1.Items.Clear()
        clear_Dt()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        load_chno()
        listview1.Items.Clear()
        clear_Dt()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        load_chno()
        listview1.Items.Clear()
        clear_Dt()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub
End Class
