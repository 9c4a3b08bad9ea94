' Manages two row lists on the finishing-process form and the count labels that track them.
' ListView1 rows can be previewed as an image by double-click and removed, with Label31 (row
' count) and Label36 (running total of column 7) kept in step. ListView2 receives rows copied from
' listMainRec by the code typed into ComboBox2, and Button15 then writes entered values into its
' newest row. Both removal routines walk the selected indices from highest to lowest, and
' selecting a row in either list enables its action button. Load_pckqlt_dsgn fills pairs of combo
' boxes with distinct quality, design, color, size and order-sheet values read over the shared
' connection con.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Label32 shows how many rows ListView2 holds: it is set from the row count on Enter, from
    ''' totalrec_count when rows are copied, and decremented on removal.
    ''' </summary>
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Hold the SelectedIndices collection read at the start of remove_list and remove_rec_list,
    ''' which copy it into an array before any row is removed.
    ''' </summary>
    Dim indexlistview1 As ListView.SelectedIndexCollection
    Dim indexlistview2 As ListView.SelectedIndexCollection
    ''' <summary>
    ''' irec is the index the next row copied into ListView2 receives. totalrec_count keeps counting
    ''' across calls of show_to_issue_carpet_rec rather than restarting at zero. indexofreclist is
    ''' the ListView2 row being removed.
    ''' </summary>
    Dim indexoflist, irec, totalrec_count, indexofreclist As Integer 'indexoflist used to identify the selected index item for removing item from the list
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim indexlist As Integer
        Dim img As String
        ' The loop leaves indexlist on the last selected index; with nothing selected it stays 0,
        ' so the first row is used.
        Dim index As ListView.SelectedIndexCollection = Me.ListView1.SelectedIndices
        Dim colour, design, quality As String
        For Each n As Integer In index
            indexlist = n
        Next

        quality = ListView1.Items(indexlist).SubItems(2).Text
        design = ListView1.Items(indexlist).SubItems(3).Text
        colour = ListView1.Items(indexlist).SubItems(4).Text
        quality = Trim(quality)
        design = Trim(design)
        colour = Trim(colour)
        quality = quality.Replace("/", "@")
        img = quality & "_" & design & "_" & colour

        Try
            ' The new image is shown before the old one is disposed, so the PictureBox never holds
            ' a disposed image. A missing or unreadable file is swallowed and leaves the previous
            ' picture in place.
            Dim newImage As Image = Image.FromFile(GetImageDir() & img & ".img")
            Dim oldImage As Image = PictureBox2.Image
            PictureBox2.Image = newImage
            If oldImage IsNot Nothing Then
                oldImage.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Button13.Enabled = True
    End Sub
    Function remove_list() As Boolean
        indexlistview1 = Me.ListView1.SelectedIndices
        ' The copied indices are sorted and then removed from highest to lowest. With rows 1 and 4
        ' selected, row 4 goes first; removing row 1 first would shift the old row 4 to index 3
        ' and remove the wrong row.
        Dim selectedRows(indexlistview1.Count - 1) As Integer
        indexlistview1.CopyTo(selectedRows, 0)
        Array.Sort(selectedRows)
        For k As Integer = selectedRows.Length - 1 To 0 Step -1
            indexoflist = selectedRows(k)
            If ListView1.Items(indexoflist).Selected = True Then
                ' An empty column 7 means there is nothing to subtract from the total.
                If ListView1.Items(indexoflist).SubItems(7).Text = vbNullString Or ListView1.Items(indexoflist).SubItems(7).Text = "" Then
                Else

                    Try
                        ' Subtracting label text from label text relies on implicit numeric
                        ' conversion. Non-numeric text leaves the total unchanged through the
                        ' empty Catch.
                        Label36.Text = Label36.Text - ListView1.Items(indexoflist).SubItems(7).Text
                    Catch ex As Exception
                    End Try
                End If
                ListView1.Items.RemoveAt(indexoflist)
                Try
                    ' Label31 holds the ListView1 row count, lowered by one for each removed row.
                    Label31.Text = Label31.Text - 1
                Catch ex As Exception
                End Try
            End If
        Next
    End Function

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox1.Text = ""
            ' After load_data runs, Label32 is reset to the actual number of rows in ListView2,
            ' and focus moves to TextBox4 for the next value.
            load_data()
            Label32.Text = ListView2.Items.Count
            TextBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Leave
        Try
            ' The code is normalised so that the exact = comparisons in show_to_issue_carpet_rec
            ' match the first column text.
            ComboBox2.Text = Trim(ComboBox2.Text).ToUpper
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Function show_to_issue_carpet_rec() As Boolean
        Try
            ' If the code is already in ListView2, a message is shown and nothing is copied.
            For g As Integer = 0 To ListView2.Items.Count - 1
                If ComboBox2.Text = ListView2.Items(g).Text Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    Exit Function
                End If
            Next
            ' irec equals the current count, which is the index Add gives the new row, so the
            ' SubItems.Add calls target that row. With 3 rows present, irec is 3.
            irec = ListView2.Items.Count
            Label32.Text = ""
            ' Each listMainRec row whose first column equals ComboBox2 is copied with its subitems
            ' 1 to 9. If an error occurs after Add, the partly built row stays and the error is
            ' swallowed.
            For i As Integer = 0 To listMainRec.Items.Count - 1
                If ComboBox2.Text = listMainRec.Items(i).Text Then
                    ListView2.Items.Add(listMainRec.Items(i).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(1).Text) 'quality
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(2).Text) 'design
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(3).Text) 'color
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(4).Text) 'siz
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(5).Text) 'qty
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(6).Text) 'finishing process insert -(can enter qty here.)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(7).Text) 'box issuing qty- insert(can enter qty here.)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(8).Text) 'weight in grams 
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(i).SubItems(9).Text)  'weight in kgs
                    totalrec_count = totalrec_count + 1
                    Label32.Text = totalrec_count
                End If
            Next
        Catch ex As Exception
        End Try

    End Function

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        ' With TextBox4 empty, or with no rows in ListView2, nothing is written.
        If TextBox4.Text <> "" Then
            Dim count, lastRow As Integer
            count = 0
            lastRow = 0


            'Index of the last row in listview2.
            lastRow = ListView2.Items.Count - 1
            If lastRow < 0 Then
                Exit Sub
            End If


            ' Values go into the newest row of ListView2, and that row must have subitems up to
            ' index 12.
            ListView2.Items(lastRow).SubItems(12).Text = TextBox4.Text
            ListView2.Items(lastRow).SubItems(8).Text = TextBox2.Text
            ListView2.Items(lastRow).SubItems(10).Text = TextBox5.Text
            Try
                ' The process name in column 11 picks where TextBox6 goes. BINDING, KHATTI, CHARA,
                ' CHUNAN, THOKAI and REPAIR use column 7, and any other name uses column 6. For
                ' example, "REPAIR" writes to 7 and "WASHING" writes to 6.
                If ListView2.Items(lastRow).SubItems(11).Text = "BINDING" Then
                    ListView2.Items(lastRow).SubItems(7).Text = TextBox6.Text
                ElseIf ListView2.Items(lastRow).SubItems(11).Text = "KHATTI" Or ListView2.Items(lastRow).SubItems(11).Text = "CHARA" Or ListView2.Items(lastRow).SubItems(11).Text = "CHUNAN" Then
                    ListView2.Items(lastRow).SubItems(7).Text = TextBox6.Text
                ElseIf ListView2.Items(lastRow).SubItems(11).Text = "THOKAI" Then
                    ListView2.Items(lastRow).SubItems(7).Text = TextBox6.Text
                ElseIf ListView2.Items(lastRow).SubItems(11).Text = "REPAIR" Then
                    ListView2.Items(lastRow).SubItems(7).Text = TextBox6.Text
                Else
                    ListView2.Items(lastRow).SubItems(6).Text = TextBox6.Text
                End If
            Catch ex As Exception
                ' If column 11 cannot be read, TextBox6 goes to column 6, the same as the default
                ' case.
                ListView2.Items(lastRow).SubItems(6).Text = TextBox6.Text
            End Try
            ' Focus returns to ComboBox2 so the next code can be entered.
            ComboBox2.Focus()
        End If

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        remove_rec_list()
        ' The button stays disabled until a new selection in ListView2 re-enables it.
        Button14.Enabled = False
    End Sub
    Function remove_rec_list() As Boolean
        indexlistview2 = Me.ListView2.SelectedIndices
        Dim selectedRows(indexlistview2.Count - 1) As Integer
        indexlistview2.CopyTo(selectedRows, 0)
        Array.Sort(selectedRows)
        ' Rows are removed from highest to lowest index for the same reason as in remove_list.
        For k As Integer = selectedRows.Length - 1 To 0 Step -1
            indexofreclist = selectedRows(k)
            If ListView2.Items(indexofreclist).Selected = True Then
                ListView2.Items.RemoveAt(indexofreclist)
                ' Label32 is lowered once per removed row using implicit conversion of its text.
                Label32.Text = Label32.Text - 1
            End If
        Next
    End Function
    ''' <summary>
    ''' Each query result is appended to both the Items and the AutoCompleteCustomSource of two
    ''' combo boxes. Nothing is cleared first, so calling this again duplicates entries. con must
    ''' already be open, and because ExecuteReader sits outside each Try, a failed query propagates
    ''' to the caller.
    ''' </summary>
    Function Load_pckqlt_dsgn()
        '============ start to show items in comboboxes ===================
        Dim cmdQuale As MySqlCommand
        Dim cmdDesign As MySqlCommand
        Dim cmdColor As MySqlCommand
        Dim cmdSize As MySqlCommand
        Dim cmdOrderSheetNo As MySqlCommand
        Dim sql As Object

        '------------Quality ----------- 
        sql = "select distinct(quality) from quality order by quality "
        cmdQuale = New MySqlCommand(sql, con)


        Dim ResQuale As MySqlDataReader = cmdQuale.ExecuteReader()
        Try


            While ResQuale.Read()
                ComboBox9.Items.Add(ResQuale.GetString(0))
                ComboBox9.AutoCompleteCustomSource.Add(ResQuale.GetString(0))
                ComboBox13.Items.Add(ResQuale.GetString(0))
                ComboBox13.AutoCompleteCustomSource.Add(ResQuale.GetString(0))
            End While
            ' Each reader is closed before the next ExecuteReader because a MySql connection
            ' allows only one open reader at a time. The Finally also closes it when reading
            ' fails.
            ResQuale.Close()
        Catch ex As Exception
        Finally

            ResQuale.Close()
        End Try

        '-------------design------------
        Dim sql2 As Object
        sql2 = "select distinct(design) from design order by design"
        cmdDesign = New MySqlCommand(sql2, con)

        Dim ResDesign As MySqlDataReader
        ResDesign = cmdDesign.ExecuteReader()

        Try

            While ResDesign.Read()
                ComboBox12.Items.Add(ResDesign.GetString(0))
                ComboBox12.AutoCompleteCustomSource.Add(ResDesign.GetString(0))
                ComboBox17.Items.Add(ResDesign.GetString(0))
                ComboBox17.AutoCompleteCustomSource.Add(ResDesign.GetString(0))
            End While
            ResDesign.Close()
        Catch ex As Exception
        Finally

            ResDesign.Close()
        End Try

        '----------------------color-----------
        Dim sql3 As Object
        sql3 = "select distinct(color) from color order by color"
        cmdColor = New MySqlCommand(sql3, con)


        Dim ResColor As MySqlDataReader
        ResColor = cmdColor.ExecuteReader()

        Try


            While ResColor.Read()
                ComboBox11.Items.Add(ResColor.GetString(0))
                ComboBox11.AutoCompleteCustomSource.Add(ResColor.GetString(0))
                ComboBox16.Items.Add(ResColor.GetString(0))
                ComboBox16.AutoCompleteCustomSource.Add(ResColor.GetString(0))
            End While
            ResColor.Close()
        Catch ex As Exception
        Finally

            ResColor.Close()
        End Try

        '-----------Siz--------
        Dim sql4 As Object
        sql4 = "select distinct(siz) from siz order by siz"
        cmdSize = New MySqlCommand(sql4, con)

        Dim ResSize As MySqlDataReader
        ResSize = cmdSize.ExecuteReader()


        Try


            While ResSize.Read()
                ComboBox10.Items.Add(ResSize.GetString(0))
                ComboBox10.AutoCompleteCustomSource.Add(ResSize.GetString(0))
                ComboBox15.Items.Add(ResSize.GetString(0))
                ComboBox15.AutoCompleteCustomSource.Add(ResSize.GetString(0))
            End While
            ResSize.Close()
        Catch ex As Exception
        Finally

            ResSize.Close()
        End Try

        '-----------Order no--------
        Dim sql5 As Object
        ' Order-sheet numbers fill cmbOrderSheetNo as well as ComboBox14.
        sql5 = "select distinct(osno) from ordersheet order by osno"
        cmdOrderSheetNo = New MySqlCommand(sql5, con)

        Dim resSubOSNo As MySqlDataReader
        resSubOSNo = cmdOrderSheetNo.ExecuteReader()


        Try


            While resSubOSNo.Read()
                cmbOrderSheetNo.Items.Add(resSubOSNo.GetString(0))
                cmbOrderSheetNo.AutoCompleteCustomSource.Add(resSubOSNo.GetString(0))

                ComboBox14.Items.Add(resSubOSNo.GetString(0))
                ComboBox14.AutoCompleteCustomSource.Add(resSubOSNo.GetString(0))
            End While
            resSubOSNo.Close()
        Catch ex As Exception
        Finally

            resSubOSNo.Close()
        End Try

    End Function

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' This re-enables Button14, which disables itself after each removal.
        Button14.Enabled = True
    End Sub
End Class
