' Keeps the MySQL collection table in step with one form, where each row is a collection number,
' quality, design, color, size and shape plus a ply count. On load the form fills the entry combo
' boxes and auto-complete lists with the distinct values already stored, then shows every row in
' ListCollection. Save, update and delete each run one parameterized command and then rebuild that
' list. Double-clicking a row copies it into PanelUpdate and stores the item in selectedItem,
' whose values become the update's WHERE clause. Every query runs on the shared connection con,
' and each reader is closed before the next command, because MySqlClient allows only one open
' reader per connection.
Imports MySql.Data.MySqlClient

Public Class createCollection

    ''' <summary>
    ''' Set by checkNull and read by btnSave_Click right after it. True means at least one required
    ''' field is empty.
    ''' </summary>
    Dim checkNullCollection As Boolean = False
    ''' <summary>
    ''' index is the For Each variable in ListCollection_MouseDoubleClick and keeps the last
    ''' selected row. selectedItem keeps that row's item, and updateCollection reads the original
    ''' values from it, so a reload of the list before Update does not change them.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    Dim index As Integer
    Private selectedItem As ListViewItem

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' The Global prefix is needed because the form's own components field would otherwise hide
        ' the TORVAVIK.components member that holds FadeClose.
        Global.TORVAVIK.components.FadeClose(Me)
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' checkNull hands back its result only through checkNullCollection, so it must run before
        ' the field is tested.
        checkNull()
        If checkNullCollection = True Then
            MsgBox("Please Fill All the Fields", MsgBoxStyle.Critical, "Empty Fields!")
        Else
            saveCollection()
        End If
    End Sub
    Function checkNull() As Boolean
        ' Only these four fields are required, so size, shape and ply may be blank. In VB a String
        ' compared with Nothing is also equal to "", so empty text counts as missing.
        If txtCollectionNo.Text = Nothing Or cmbQuality.Text = Nothing Or cmbDesign.Text = Nothing Or cmbColor.Text = Nothing Then
            checkNullCollection = True
        Else
            checkNullCollection = False
        End If
    End Function
    Function saveCollection() As Boolean
        Dim query As String = "select collectionno from collection"
        Dim cmd As MySqlCommand = New MySqlCommand(query, con)

        ' The duplicate check reads every row and compares on the client side. The ply count is
        ' not part of the comparison.
        Dim query1 As String = "select collectionno,quality,design,color,siz,shape from collection"
        Dim cmd1 As MySqlCommand = New MySqlCommand(query1, con)
        Dim rdr1 As MySqlDataReader
        rdr1 = cmd1.ExecuteReader
        Try
            While rdr1.Read
                ' For example, if a stored row is (A1, Q1, D1, Red, 5x8, Round), entering those
                ' same six values shows the message and nothing is inserted. Entering Blue instead
                ' of Red passes the check.
                If txtCollectionNo.Text = rdr1.GetString(0) And cmbQuality.Text = rdr1.GetString(1) And cmbDesign.Text = rdr1.GetString(2) And cmbColor.Text = rdr1.GetString(3) And cmbSize.Text = rdr1.GetString(4) And cmbShape.Text = rdr1.GetString(5) Then
                    MsgBox("Please Select Other HSN Code No", MsgBoxStyle.Critical, "HSN CODE!")
                    Exit Function
                End If
            End While
            rdr1.Close()
        Catch ex As Exception
        Finally
            ' Finally also runs when Exit Function leaves the loop, so the reader is closed on
            ' that path as well and the connection is free for the next command.
            rdr1.Close()
        End Try

        ' The insert names no columns, so values bind by position. The table's columns must be
        ' ordered collectionno, quality, design, siz, color, shape, noofply, which puts siz before
        ' color, unlike the list's order.
        query = "insert into collection values(@collectionno,@quality,@design,@siz,@color,@shape,@noofply)"
        Try
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@collectionno", txtCollectionNo.Text)
            cmd.Parameters.AddWithValue("@quality", cmbQuality.Text)
            cmd.Parameters.AddWithValue("@design", cmbDesign.Text)
            cmd.Parameters.AddWithValue("@siz", cmbSize.Text)
            cmd.Parameters.AddWithValue("@color", cmbColor.Text)
            cmd.Parameters.AddWithValue("@shape", cmbShape.Text)
            cmd.Parameters.AddWithValue("@noofply", ComboBox1.Text)
            ' Any failure is reported in a message.
            cmd.ExecuteNonQuery()
            MsgBox("HSN Code Successfully Created", MsgBoxStyle.Information, "Success")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
        ' The list is rebuilt after both a successful and a failed insert.
        loadCollectionInList()
    End Function
    Private Sub createCollection_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' All three loaders open readers on con one after another. loadQDSC and loadShape append
        ' to their lists without clearing them, so they run once per form load.
        loadQDSC()
        loadShape()
        loadCollectionInList()
    End Sub
    Function loadCollectionInList() As Boolean

        ' This column order sets the SubItems positions 0 to 6 that
        ' ListCollection_MouseDoubleClick, deleteCollection and updateCollection read.
        Dim query As String = "select collectionno,quality,design,color,siz,shape,noofply from collection order by collectionno,quality,design,color "
        Dim cmd As MySqlCommand = New MySqlCommand(query, con)
        Dim rdr As MySqlDataReader
        rdr = cmd.ExecuteReader
        Try
            ' i starts at 0 by default. Because the list has just been cleared, it always equals
            ' the index of the item added in the current pass.
            Dim i As Integer
            ListCollection.Items.Clear()
            ' GetString throws on a NULL column. The empty Catch then ends the load, keeping the
            ' rows already added, and the last of them may have fewer sub-items.
            While rdr.Read
                ListCollection.Items.Add(rdr.GetString(0))
                ListCollection.Items(i).SubItems.Add(rdr.GetString(1))
                ListCollection.Items(i).SubItems.Add(rdr.GetString(2))
                ListCollection.Items(i).SubItems.Add(rdr.GetString(3))
                ListCollection.Items(i).SubItems.Add(rdr.GetString(4))
                ListCollection.Items(i).SubItems.Add(rdr.GetString(5))
                ListCollection.Items(i).SubItems.Add(rdr.GetString(6))
                i = i + 1
            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
        ' Focus returns to the first entry field after each reload, so the next record can be
        ' typed at once.
        txtCollectionNo.Focus()
    End Function
    Function loadShape() As Boolean

        ' The shapes come from distinct stored values, so a shape appears in the list only after
        ' some row has used it.
        Dim query4 As String = "select distinct(shape) from Collection"
        Dim cmd4 As MySqlCommand = New MySqlCommand(query4, con)
        Dim rdr4 As MySqlDataReader
        rdr4 = cmd4.ExecuteReader
        Try
            While rdr4.Read
                cmbShape.Items.Add(rdr4.GetString(0))
                cmbShape.AutoCompleteCustomSource.Add(rdr4.GetString(0))
            End While
            rdr4.Close()
        Catch ex As Exception
        Finally
            rdr4.Close()
        End Try
    End Function
    Function loadQDSC() As Boolean
        ' The same read-and-append pattern runs five times, for number, quality, design, size and
        ' color. The collection number gets only auto-complete entries because its control is a
        ' text box. There is no Try here, so an exception goes up to the Load handler.
        Dim query As String = "select distinct(collectionno) from Collection"
        Dim cmd As MySqlCommand = New MySqlCommand(query, con)
        Dim rdr As MySqlDataReader
        rdr = cmd.ExecuteReader
        While rdr.Read
            txtCollectionNo.AutoCompleteCustomSource.Add(rdr.GetString(0))
        End While
        rdr.Close()

        Dim query1 = "select distinct(quality) from Collection"
        Dim cmd1 As MySqlCommand = New MySqlCommand(query1, con)
        Dim rdr1 As MySqlDataReader
        rdr1 = cmd1.ExecuteReader
        While rdr1.Read
            cmbQuality.Items.Add(rdr1.GetString(0))
            cmbQuality.AutoCompleteCustomSource.Add(rdr1.GetString(0))
        End While
        rdr1.Close()

        Dim query2 = "select distinct(design) from Collection"
        Dim cmd2 As MySqlCommand = New MySqlCommand(query2, con)
        Dim rdr2 As MySqlDataReader
        rdr2 = cmd2.ExecuteReader
        While rdr2.Read
            cmbDesign.Items.Add(rdr2.GetString(0))
            cmbDesign.AutoCompleteCustomSource.Add(rdr2.GetString(0))
        End While
        rdr2.Close()

        Dim query3 = "select distinct(siz) from Collection"
        Dim cmd3 As MySqlCommand = New MySqlCommand(query3, con)
        Dim rdr3 As MySqlDataReader
        rdr3 = cmd3.ExecuteReader
        While rdr3.Read
            cmbSize.Items.Add(rdr3.GetString(0))
            cmbSize.AutoCompleteCustomSource.Add(rdr3.GetString(0))
        End While
        rdr3.Close()

        Dim query4 = "select distinct(color) from Collection"
        Dim cmd4 As MySqlCommand = New MySqlCommand(query4, con)
        Dim rdr4 As MySqlDataReader
        rdr4 = cmd4.ExecuteReader
        While rdr4.Read
            cmbColor.Items.Add(rdr4.GetString(0))
            cmbColor.AutoCompleteCustomSource.Add(rdr4.GetString(0))
        End While
        rdr4.Close()
    End Function

    Private Sub Panel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus along the chain number, quality, design, color, size, shape, then
    ''' the Save button. The KeyDown handlers below each pass it one step.
    ''' </summary>
    Private Sub txtCollectionNo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCollectionNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbQuality.Focus()
        End If
    End Sub

    Private Sub txtCollectionNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCollectionNo.TextChanged

    End Sub

    Private Sub cmbQuality_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbQuality.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbDesign.Focus()
        End If
    End Sub

    Private Sub cmbQuality_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbQuality.SelectedIndexChanged

    End Sub

    Private Sub cmbDesign_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbDesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbColor.Focus()
        End If
    End Sub

    Private Sub cmbDesign_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDesign.SelectedIndexChanged

    End Sub

    Private Sub cmbColor_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbColor.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbSize.Focus()
        End If
    End Sub

    Private Sub cmbColor_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbColor.SelectedIndexChanged

    End Sub

    Private Sub cmbSize_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbSize.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbShape.Focus()
        End If
    End Sub

    Private Sub cmbSize_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSize.SelectedIndexChanged

    End Sub

    Private Sub cmbShape_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbShape.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSave.Focus()
        End If
    End Sub

    Private Sub cmbShape_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbShape.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Hides the update panel without writing anything. selectedItem keeps its last row until the
    ''' next double-click.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        PanelUpdate.Visible = False
        PanelUpdate.Enabled = False
    End Sub

    Private Sub ListCollection_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ListCollection.MouseDoubleClick
        PanelUpdate.Visible = True
        PanelUpdate.Enabled = True
        indexes = ListCollection.SelectedIndices
        For Each index In indexes
            selectedItem = ListCollection.Items(index)
            txtcol.Text = ListCollection.Items(index).SubItems.Item(0).Text
            txtQuality.Text = ListCollection.Items(index).SubItems.Item(1).Text
            txtDesign.Text = ListCollection.Items(index).SubItems.Item(2).Text
            txtColor.Text = ListCollection.Items(index).SubItems.Item(3).Text
            txtSize.Text = ListCollection.Items(index).SubItems.Item(4).Text
            txtShape.Text = ListCollection.Items(index).SubItems.Item(5).Text
            Try
                ' If the row has no seventh sub-item, for example one cut short by a NULL during
                ' loading, the ply box shows a single space instead of failing.
                TextBox1.Text = ListCollection.Items(index).SubItems.Item(6).Text
            Catch ex As Exception
                TextBox1.Text = " "
            End Try
        Next
    End Sub

    Private Sub ListCollection_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListCollection.SelectedIndexChanged

    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        deleteCollection()
    End Sub
    Function deleteCollection() As Boolean
        Dim selected As Boolean = False
        Dim i As Integer
        ' The first pass only finds out whether anything is selected, so the warning appears
        ' before any confirmation dialog.
        For i = 0 To ListCollection.Items.Count - 1
            If ListCollection.Items(i).Selected = True Then
                selected = True
                Exit For
            End If
        Next
        If selected = False Then
            MsgBox("Please Select a item in the List Item", MsgBoxStyle.Information, "Selection!")
            Exit Function
        End If

        Try
            ' Each selected row gets its own Yes/No prompt. The list is not changed inside the
            ' loop, so the indices stay valid until the reload after it.
            For i = 0 To ListCollection.Items.Count - 1
                If ListCollection.Items(i).Selected = True Then
                    If MsgBox("Are you want to Delete HSN Code '" & ListCollection.Items(i).Text & "'?", MsgBoxStyle.YesNo, "Confirmation") = vbYes Then
                        ' The match uses six fields and leaves out noofply. For example, two
                        ' stored rows that differ only in ply count are both deleted by one
                        ' confirmation.
                        Dim query As String = "delete from collection where collectionno=@collectionno and quality=@quality and design=@design and color=@color and siz=@siz and shape=@shape"
                        Dim cmd As MySqlCommand = New MySqlCommand(query, con)
                        cmd.Parameters.AddWithValue("@collectionno", ListCollection.Items(i).Text)
                        cmd.Parameters.AddWithValue("@quality", ListCollection.Items(i).SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@design", ListCollection.Items(i).SubItems(2).Text)
                        cmd.Parameters.AddWithValue("@color", ListCollection.Items(i).SubItems(3).Text)
                        cmd.Parameters.AddWithValue("@siz", ListCollection.Items(i).SubItems(4).Text)
                        cmd.Parameters.AddWithValue("@shape", ListCollection.Items(i).SubItems(5).Text)
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
        ' The list reloads once, after all deletions. A failure stops the loop with a message.
        loadCollectionInList()
    End Function

    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        updateCollection()
    End Sub
    Function updateCollection() As Boolean
        Dim query1 As String = "select collectionno,quality,design,color,siz,shape from collection"
        Dim cmd1 As MySqlCommand = New MySqlCommand(query1, con)
        Dim rdr1 As MySqlDataReader

        ' SET takes the edited panel values and WHERE takes the values stored in selectedItem. For
        ' example, changing Red to Blue in txtColor runs SET color='Blue' WHERE color='Red' with
        ' the other five fields unchanged. Every row matching all six old values is changed.
        Dim query As String = "update collection set collectionno=@newcollectionno, quality=@newquality, design=@newdesign,color=@newcolor,siz=@newsiz,shape=@newshape,noofply=@noofply where collectionno=@collectionno and quality=@quality and design=@design and color=@color and siz=@siz and shape=@shape"
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@newcollectionno", txtcol.Text)
            cmd.Parameters.AddWithValue("@newquality", txtQuality.Text)
            cmd.Parameters.AddWithValue("@newdesign", txtDesign.Text)
            cmd.Parameters.AddWithValue("@newcolor", txtColor.Text)
            cmd.Parameters.AddWithValue("@newsiz", txtSize.Text)
            cmd.Parameters.AddWithValue("@newshape", txtShape.Text)
            cmd.Parameters.AddWithValue("@noofply", TextBox1.Text)
            ' If no row has been double-clicked since the form opened, selectedItem is Nothing.
            ' The resulting exception is caught below and shown as an error message.
            cmd.Parameters.AddWithValue("@collectionno", selectedItem.Text)
            cmd.Parameters.AddWithValue("@quality", selectedItem.SubItems(1).Text)
            cmd.Parameters.AddWithValue("@design", selectedItem.SubItems(2).Text)
            cmd.Parameters.AddWithValue("@color", selectedItem.SubItems(3).Text)
            cmd.Parameters.AddWithValue("@siz", selectedItem.SubItems(4).Text)
            cmd.Parameters.AddWithValue("@shape", selectedItem.SubItems(5).Text)
            cmd.ExecuteNonQuery()
            MsgBox("HSN Code Successfully Updated", MsgBoxStyle.Information, "Success !")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
        ' The panel closes and the list reloads after both success and failure, so a failed edit
        ' has to be re-entered by double-clicking the row again.
        PanelUpdate.Visible = False
        PanelUpdate.Enabled = False
        loadCollectionInList()
    End Function

    Private Sub Label12_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
