' Moves bales between stock and finishing tables for a finishing form, on a MySQL database through
' the shared connections con and con1. Send-to-receive writes each bale in ListView2 into
' finishedstock or tempstock and marks its row in tableRec as out of stock. Move-to copies each
' checked bale of listMainRec from tableRec into the finishing table held in tablemove, then
' deletes the source row. The needed order is: check bales, open the move panel so loadmove fills
' cmbMoveTo, pick a target so lookupMoveTable sets tablemove, then move. Readers are spread over
' con and con1 because a MySQL connection allows only one open reader at a time.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Target table for moveto, set by lookupMoveTable.
    ''' </summary>
    Dim tablemove As String

    ''' <summary>
    ''' These edit-panel controls are declared WithEvents so the Handles clauses below can attach to
    ''' them.
    ''' </summary>
    Friend WithEvents rbRunningEdit As System.Windows.Forms.RadioButton
    Friend WithEvents rbWholeEdit As System.Windows.Forms.RadioButton
    Friend WithEvents lbName2Edit As System.Windows.Forms.Label
    Friend WithEvents lbName1Edit As System.Windows.Forms.Label
    Friend WithEvents lbNameEdit As System.Windows.Forms.Label
    Friend WithEvents cmbFinEdit As System.Windows.Forms.ComboBox
    Friend WithEvents rdate As System.Windows.Forms.DateTimePicker

    Public Function sendtorec() As Boolean
        Try

            Dim n As Integer = 0

            Dim cm5, cm7 As MySqlCommand
            Dim dr7 As MySqlDataReader
            Dim cn, tn As String

            ' rbFinRec picks finishedstock and rbTempRec picks tempstock as the table the bales
            ' are received into.
            If rbFinRec.Checked = True Then

                tn = "finishedstock"

            ElseIf rbTempRec.Checked = True Then

                tn = "tempstock"

            End If

            ' The bale number is the item's text. instockcheckfin counts the rows the target table
            ' already has for it, and that count chooses between insert and update below.
            For n = 0 To ListView2.Items.Count - 1
                Dim instockcheckfin As Integer
                instockcheckfin = 0
                ' Only the number of matching rows is used; their contents are never read.
                cn = "select * from " & tn & " where baleno=@baleno "
                cm5 = New MySqlCommand(cn, con)
                cm5.Parameters.AddWithValue("@baleno", ListView2.Items(n).Text)
                dr7 = cm5.ExecuteReader
                While dr7.Read
                    instockcheckfin = instockcheckfin + 1
                End While
                dr7.Close()

                ' con1 is reset so this item's reader starts on a fresh connection.
                con1.Close()
                con1.Open()

                ' The stock row is read on con1 so that con stays free for the insert or update,
                ' which runs while dr79 is still open.
                cn = "select * from rawstock where baleno=@baleno "
                cm5 = New MySqlCommand(cn, con1)
                cm5.Parameters.AddWithValue("@baleno", ListView2.Items(n).Text)
                Dim dr79 As MySqlDataReader = cm5.ExecuteReader
                While dr79.Read

                End While
                ' A bale the receive list found only in finishedstock is copied from that row.
                If Not dr79.HasRows Then
                    dr79.Close()
                    ' The same command is reused on con1 with only its text changed, so the
                    ' @baleno value still applies.
                    cm5.CommandText = "select * from finishedstock where baleno=@baleno "
                    dr79 = cm5.ExecuteReader
                    While dr79.Read
                    End While
                End If
                ' An error in the insert or update goes on to the outer Catch, so the source row
                ' below is not marked out of stock.
                Try
                    ' Zero rows means the bale is new to the target table and gets a full row. One
                    ' or more rows means it was there before, and instock is set back to '1' on
                    ' every row with that bale number.
                    If instockcheckfin = 0 Then

                        ' Column 7 is always set to 1 and column 11 to the receive date. The other
                        ' eleven values are copied by position from the stock row, so both
                        ' tables must keep the same 13-column order.
                        Dim iq As String = "insert into " & tn & " values(@v0, @v1, @v2, @v3, @v4, @v5, @v6, 1 ,@v8,@v9,@v10,@rdat,@v12 )"
                        Dim cmd As New MySqlCommand(iq, con)
                        cmd.Parameters.AddWithValue("@v0", dr79.GetValue(0))
                        cmd.Parameters.AddWithValue("@v1", dr79.GetValue(1))
                        cmd.Parameters.AddWithValue("@v2", dr79.GetValue(2))
                        cmd.Parameters.AddWithValue("@v3", dr79.GetValue(3))
                        cmd.Parameters.AddWithValue("@v4", dr79.GetValue(4))
                        cmd.Parameters.AddWithValue("@v5", dr79.GetValue(5))
                        cmd.Parameters.AddWithValue("@v6", dr79.GetValue(6))
                        cmd.Parameters.AddWithValue("@v8", dr79.GetValue(8))
                        cmd.Parameters.AddWithValue("@v9", dr79.GetValue(9))
                        cmd.Parameters.AddWithValue("@v10", dr79.GetValue(10))
                        cmd.Parameters.AddWithValue("@rdat", rdate.Text)
                        cmd.Parameters.AddWithValue("@v12", dr79.GetValue(12))
                        cmd.ExecuteNonQuery()
                        dr79.Close()
                    Else
                        Dim sq As String = "update " & tn & " set instock='1' where baleno=@baleno"
                        Dim cm78 As New MySqlCommand(sq, con)
                        cm78.Parameters.AddWithValue("@baleno", ListView2.Items(n).Text)
                        cm78.ExecuteNonQuery()
                    End If

                Catch ex As Exception
                    ' Throw passes the same exception up with its stack intact, after Finally has
                    ' closed dr79.
                    Throw
                Finally
                    dr79.Close()
                End Try


                ' This runs only after the stock write succeeded. The row is matched on bale number,
                ' osno (sub-item 1) and id (sub-item 2) of the list item.
                Dim q As String = "update " & tableRec & " set instock=0, rdat=@rdat where baleno=@baleno and osno =@osno and id=@id"
                cm7 = New MySqlCommand(q, con)
                cm7.Parameters.AddWithValue("@rdat", rdate.Text)
                cm7.Parameters.AddWithValue("@baleno", ListView2.Items(n).Text)
                cm7.Parameters.AddWithValue("@osno", ListView2.Items(n).SubItems(1).Text)
                cm7.Parameters.AddWithValue("@id", ListView2.Items(n).SubItems(2).Text)
                cm7.ExecuteNonQuery()

            Next
            ' This is reached only when every item went through. The panel is hidden only then, so
            ' after an error it stays open.
            MsgBox("Data Send SuccessFully", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Saved")
            panelSendToRec.Visible = False
        Catch ex As Exception
            ' Any failure in the loop ends here, including the rethrown insert or update error.
            ' Items handled before it keep their changes, because no transaction wraps the loop.
            MsgBox("Error While Read Data", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error")
        End Try
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The send panel opens only when ListView2 holds at least one bale.
        If ListView2.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Selection Error")
        Else
            panelSendToRec.Visible = True
        End If


    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' showrec runs even when sending fails, because sendtorec catches its own errors and shows
        ' them instead of throwing.
        sendtorec()
        showrec()
    End Sub

    Private Sub btnClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose2.Click
        PanelMoveTo.Visible = False
    End Sub

    ''' <summary>
    ''' Fills cmbMoveTo with the finishing names a checked bale can move to. For each name in
    ''' listFinRec, it looks up the table suffix in finishingtype and searches finishing plus that
    ''' suffix for each checked bale. A name is added once, on its first hit, unless it equals the
    ''' entry at indrec. Example: if two of three checked bales are found in one table, its name is
    ''' added once, because p turns True on the first row.
    ''' </summary>
    Public Function loadmove() As Boolean
        cmbMoveTo.Items.Clear()
        Dim fgdb As Integer = 0
        Dim cm66 As MySqlCommand
        Dim dr66 As MySqlDataReader
        Dim sq66 As String
        Dim p As Boolean
        Dim findb, fin As Integer

        findb = 0
        fin = 0
        For findb = 0 To listFinRec.Items.Count - 1
            sq66 = "select tablename from finishingtype where finishingname= @name "
            cm66 = New MySqlCommand(sq66, con)
            cm66.Parameters.AddWithValue("@name", listFinRec.Items(findb).Text)
            dr66 = cm66.ExecuteReader
            While dr66.Read
                p = False
                ' dr66 keeps con busy for this whole loop, so the per-bale readers run on con1,
                ' which is reset first.
                con1.Close()
                con1.Open()
                For fin = 0 To listMainRec.Items.Count - 1
                    If listMainRec.Items(fin).Checked = True Then
                        sq66 = "select * from finishing" & (dr66.GetValue(0)) & " where baleno=@baleno "
                        cm66 = New MySqlCommand(sq66, con1)
                        cm66.Parameters.AddWithValue("@baleno", listMainRec.Items(fin).Text)
                        Dim dr99 As MySqlDataReader = cm66.ExecuteReader
                        While dr99.Read
                            If p = False Then
                                ' The entry at indrec is skipped, so it never appears as a target.
                                If listFinRec.Items(findb).Text = listFinRec.Items(indrec).Text Then

                                Else
                                    cmbMoveTo.Items.Add(listFinRec.Items(findb).Text)
                                    p = True
                                End If
                            End If
                        End While
                        dr99.Close()
                    End If
                Next

            End While

            dr66.Close()
        Next
    End Function

    Private Sub btnMoveTo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveTo.Click
        Dim count As Integer
        Dim i As Integer = 0
        count = 0
        ' The move panel opens only when at least one row is checked, after loadmove has filled
        ' its target list.
        For i = 0 To listMainRec.Items.Count - 1
            If listMainRec.Items(i).Checked = True Then
                count = count + 1
            End If

        Next
        If count = 0 Then
            MsgBox("Please Select Records From List To Send  ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Selection Error")
        Else
            loadmove()
            PanelMoveTo.Visible = True
        End If
    End Sub

    Private Sub btnMove_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        moveto()

    End Sub

    ''' <summary>
    ''' Reads the table suffix from the first row for the name in cmbMoveTo and stores "finishing"
    ''' plus that suffix in tablemove. If the lookup throws, for example when no row matches, the
    ''' Catch ignores it and tablemove keeps its previous value.
    ''' </summary>
    Public Function lookupMoveTable() As Boolean
        Dim dr6 As MySqlDataReader
        Dim sq6 As String = "select tablename from finishingtype where finishingname=@name"
        Try
            Dim cm6 As New MySqlCommand(sq6, con)
            cm6.Parameters.AddWithValue("@name", cmbMoveTo.Text)
            dr6 = cm6.ExecuteReader
            dr6.Read()

            tablemove = "finishing" & dr6.GetString(0)
            dr6.Close()
        Catch ex As Exception
        Finally
            dr6.Close()
        End Try
    End Function

    ''' <summary>
    ''' Moves each checked bale from tableRec into tablemove. tablemove is set only by
    ''' lookupMoveTable, when a target is picked in cmbMoveTo.
    ''' </summary>
    Public Function moveto() As Boolean
        Dim dr5 As MySqlDataReader = Nothing
        Try
            Dim b As Integer

            ' Each checked item is matched on bale number, osno (sub-item 1) and id (sub-item 2).
            ' The delete below uses the same key.
            For b = 0 To listMainRec.Items.Count - 1
                If listMainRec.Items(b).Checked = True Then
                    Dim cm5, cm7 As MySqlCommand

                    Dim sq5, sq7 As String
                    sq5 = "select * from " & tableRec & " where baleno=@baleno and osno=@osno and id= @id "
                    cm5 = New MySqlCommand(sq5, con)
                    cm5.Parameters.AddWithValue("@baleno", listMainRec.Items(b).Text)
                    cm5.Parameters.AddWithValue("@osno", listMainRec.Items(b).SubItems(1).Text)
                    cm5.Parameters.AddWithValue("@id", listMainRec.Items(b).SubItems(2).Text)
                    dr5 = cm5.ExecuteReader
                    While dr5.Read

                    End While
                    ' dr5 holds con until it is closed below, so the insert and delete go through
                    ' con1, which is reset first.
                    con1.Close()
                    con1.Open()

                    ' All 17 columns are copied by position, so tablemove must have the same
                    ' column count and order as tableRec.
                    sq7 = "insert into " & tablemove & " values (@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8,@v9,@v10,@v11,@v12,@v13,@v14,@v15,@v16) "
                    cm7 = New MySqlCommand(sq7, con1)
                    For col As Integer = 0 To 16
                        cm7.Parameters.AddWithValue("@v" & col, dr5.GetValue(col))
                    Next
                    cm7.ExecuteNonQuery()
                    dr5.Close()

                    ' The delete runs only after the insert has returned, so a failed insert
                    ' leaves the source row in place.
                    sq5 = "delete from " & tableRec & " where baleno=@baleno and osno=@osno and id= @id "
                    cm7 = New MySqlCommand(sq5, con1)
                    cm7.Parameters.AddWithValue("@baleno", listMainRec.Items(b).Text)
                    cm7.Parameters.AddWithValue("@osno", listMainRec.Items(b).SubItems(1).Text)
                    cm7.Parameters.AddWithValue("@id", listMainRec.Items(b).SubItems(2).Text)
                    cm7.ExecuteNonQuery()

                End If

            Next
            ' con1 is closed after the last item; the other methods reopen it before they read
            ' from it.
            MsgBox("Move Record Successfully", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Moved")
            con1.Close()
            PanelMoveTo.Visible = False
            showrec()
        Catch ex As Exception
            ' When the error came from the insert, dr5 may still be open on con. Closing it here
            ' frees con for later queries.
            If dr5 IsNot Nothing Then dr5.Close()
            MsgBox("Error While Read Data", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error")
        End Try

    End Function

    ''' <summary>
    ''' Keeps tablemove in step with the chosen target before btnMove calls moveto.
    ''' </summary>
    Private Sub cmbMoveTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMoveTo.SelectedIndexChanged
        lookupMoveTable()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fini As New Finisher
        ' ShowDialog blocks until the dialog is closed.
        fini.ShowDialog()
        fini.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fini As New FinisherList
        fini.ShowDialog()
        fini.Focus()
    End Sub

    ''' <summary>
    ''' Shows the name, branch and contact (columns 1, 2 and 9) of the finisher whose fid matches
    ''' the combo text. If the lookup fails, the Catch ignores it and the labels keep their last
    ''' text. grbLengthRec is shown either way because it sits after the Try.
    ''' </summary>
    Private Sub cmbFinEdit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinEdit.SelectedIndexChanged
        Dim dr2 As MySqlDataReader
        Dim sq2 As String = "select * from finisher where fid=@fid"
        Try
            Dim cm2 As New MySqlCommand(sq2, con)
            cm2.Parameters.AddWithValue("@fid", cmbFinEdit.Text)
            dr2 = cm2.ExecuteReader
            dr2.Read()

            lbNameEdit.Text = "Name : " & dr2.GetString(1)
            lbName1Edit.Text = "Branch : " & dr2.GetString(2)
            lbName2Edit.Text = "Contact : " & dr2.GetString(9)
            dr2.Close()
        Catch ex As Exception
        Finally
            dr2.Close()
        End Try
        grbLengthRec.Visible = True
    End Sub

    ''' <summary>
    ''' A whole rate needs only one rate box, so every length field, both checkboxes and the second
    ''' rate box are hidden.
    ''' </summary>
    Private Sub rbWholeEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWholeEdit.CheckedChanged
        If rbWholeEdit.Checked = True Then
            lbrateEdit.Visible = True
            txtRate1Edit.Visible = True
            lblenEdit.Visible = False
            chkHeightEdit.Visible = False
            chklenEdit.Visible = False
            txtlen2Edit.Visible = False
            txtlen1Edit.Visible = False
            txtRate2Edit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A running rate shows both length boxes, both checkboxes and both rate boxes.
    ''' </summary>
    Private Sub rbRunningEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRunningEdit.CheckedChanged
        If rbRunningEdit.Checked = True Then
            lbrateEdit.Visible = True
            txtRate1Edit.Visible = True
            lblenEdit.Visible = True
            chkHeightEdit.Visible = True
            chklenEdit.Visible = True
            txtlen2Edit.Visible = True
            txtlen1Edit.Visible = True
            txtRate2Edit.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' This layout shows lbrateEdit, lblenEdit, txtlen2Edit and txtRate2Edit, and hides the first
    ''' rate box, the first length box and both checkboxes.
    ''' </summary>
    Private Sub rbSquireEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSquireEdit.CheckedChanged
        If rbWholeEdit.Checked = True Then
            lbrateEdit.Visible = True
            txtRate1Edit.Visible = False
            lblenEdit.Visible = True
            chkHeightEdit.Visible = False
            chklenEdit.Visible = False
            txtlen2Edit.Visible = True
            txtlen1Edit.Visible = False
            txtRate2Edit.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each Close sits in its own Try, so a failure on con1 stops neither con2 nor the form from
    ''' closing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            con1.Close()
        Catch ex As Exception

        End Try
        Try
            con2.Close()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    Private Sub btncloseEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncloseEdit.Click
        panelEdit.Visible = False
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim count As Integer
        Dim i As Integer = 0
        count = 0
        ' This uses the same checked-count guard as btnMoveTo; showedit fills listEdit once the
        ' panel is shown.
        For i = 0 To listMainRec.Items.Count - 1
            If listMainRec.Items(i).Checked = True Then
                count = count + 1
            End If

        Next
        If count = 0 Then
            MsgBox("Please Select Records From List To Send  ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Selection Error")
        Else
            panelEdit.Visible = True
            showedit()
        End If
    End Sub

    ''' <summary>
    ''' Lists every tableRec row that matches a checked item. Column 2 is the item text, and columns
    ''' 0, 1, 6 to 13, 16 and 5 follow as sub-items in that order.
    ''' </summary>
    Public Function showedit() As Boolean
        listEdit.Items.Clear()

        Dim b As Integer
        Dim a As Integer

        ' a indexes the next listEdit row across all checked items. It matches the item index only
        ' because listEdit was cleared above. Example: two rows for the first checked bale and one
        ' for the second give a = 0, 1 and 2.
        a = 0
        b = 0
        For b = 0 To listMainRec.Items.Count - 1
            If listMainRec.Items(b).Checked = True Then
                Dim cm5 As MySqlCommand
                Dim dr5 As MySqlDataReader
                Dim sq5 As String
                sq5 = "select * from " & tableRec & " where baleno=@baleno and osno=@osno and id= @id"
                cm5 = New MySqlCommand(sq5, con)
                cm5.Parameters.AddWithValue("@baleno", listMainRec.Items(b).Text)
                cm5.Parameters.AddWithValue("@osno", listMainRec.Items(b).SubItems(1).Text)
                cm5.Parameters.AddWithValue("@id", listMainRec.Items(b).SubItems(2).Text)
                dr5 = cm5.ExecuteReader
                ' More than one row can share the same bale, osno and id, and each one becomes its
                ' own listEdit item.
                While dr5.Read
                    listEdit.Items.Add(dr5.GetValue(2))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(0))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(1))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(6))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(7))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(8))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(9))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(10))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(11))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(12))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(13))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(16))
                    listEdit.Items(a).SubItems.Add(dr5.GetValue(5))
                    a = a + 1
                End While
                dr5.Close()
            End If
        Next

    End Function

End Class
