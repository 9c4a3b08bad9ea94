' Builds the stock listing for the finishing form. Picking a stock type in listFin selects a MySQL
' table, and stockTables queries its in-stock rows into lishMain. When RadioButton7 is checked,
' rows are narrowed by whichever of quality, design, color and size are filled in. show_carpetno
' then copies the listed numbers into ComboBox1, so it must run after stockTables. lod_bleno
' instead fills ComboBox1 and ComboBox2 straight from every rawstock row. The shared con
' connection is closed and reopened before each query.
Imports MySql.Data.MySqlClient


Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label

    ''' <summary>
    ''' Holds listFin.SelectedIndices and is reassigned by each handler and by stockTables before it
    ''' is read.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Paints selected rows pink and the rest white, then does the same table pick and refresh as
    ''' the SelectedIndexChanged handler.
    ''' </summary>
    Private Sub listFin_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles listFin.MouseClick

        For i = 0 To (listFin.Items.Count - 1)
            If listFin.Items(i).Selected = True Then
                listFin.Items(i).BackColor = Color.Pink
            Else
                listFin.Items(i).BackColor = Color.White
            End If
        Next

        index = listFin.SelectedIndices
        ComboBox2.Text = ""
        ' With several rows selected, the last recognised caption wins. A caption that matches
        ' none of the four leaves tableName and the label unchanged.
        For Each ind In index
            If listFin.Items(ind).Text = "Raw Stock" Then
                tableName = "rawstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items(ind).Text = "Temp Stock" Then
                tableName = "tempstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items(ind).Text = "Finished Stock" Then
                tableName = "finishedstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items(ind).Text = "Finishing Stock" Then
                tableName = "finishingstock"
                Label5.Text = "Currently Showing " + tableName
            End If
        Next
        ' The listing must be rebuilt before show_carpetno, which copies lishMain's rows into
        ' ComboBox1.
        stockTables()
        show_carpetno()
        btnSendToStock.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs whenever the selection changes, including when it is cleared. In that case the loop
    ''' does nothing and stockTables works with the table it chose before.
    ''' </summary>
    Private Sub listFin_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles listFin.SelectedIndexChanged
        index = listFin.SelectedIndices
        ComboBox2.Text = ""
        For Each ind In index
            If listFin.Items(ind).Text = "Raw Stock" Then
                tableName = "rawstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items(ind).Text = "Temp Stock" Then
                tableName = "tempstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items(ind).Text = "Finished Stock" Then
                tableName = "finishedstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items(ind).Text = "Finishing Stock" Then
                tableName = "finishingstock"
                Label5.Text = "Currently Showing " + tableName
            End If
        Next
        stockTables()
        show_carpetno()

        btnSendToStock.Enabled = True
    End Sub
    ''' <summary>
    ''' Fills ComboBox1's items and autocomplete list from the first column of lishMain. Both are
    ''' cleared first, so they always mirror the current listing. It sets no return value.
    ''' </summary>
    Function show_carpetno() As Boolean
        ComboBox1.Items.Clear()
        ComboBox1.AutoCompleteCustomSource.Clear()
        For i = 0 To (lishMain.Items.Count - 1)
            ComboBox1.Items.Add(lishMain.Items(i).Text)
            ComboBox1.AutoCompleteCustomSource.Add(lishMain.Items(i).Text)
        Next
    End Function
    ''' <summary>
    ''' Fills lishMain with in-stock rows of the chosen table and fills dat in step with it, then
    ''' shows the row count in Label31. It picks its own tablName from listFin independently of
    ''' tableName, which only feeds the label.
    ''' </summary>
    Function stockTables() As Boolean
        lishMain.Items.Clear()
        dat.Clear()
        index = listFin.SelectedIndices
        For Each ind In index
            If listFin.Items(ind).Text = "Raw Stock" Then
                tablName = "rawstock"
            ElseIf listFin.Items(ind).Text = "Temp Stock" Then
                tablName = "tempstock"
            ElseIf listFin.Items(ind).Text = "Finished Stock" Then
                tablName = "finishedstock"
            ElseIf listFin.Items(ind).Text = "Finishing Stock" Then
                tablName = "finishingstock"
            End If
        Next
        ' tablName is not cleared at the start, so this message appears only while no table has
        ' been chosen yet. Later calls with an empty selection reuse the previous table.
        If tablName = "" Then
            MsgBox("Please Select Finishing Stock", MsgBoxStyle.Information)
            Exit Function
        End If


        Dim query As String
        ' Closing before opening puts con in a known open state however an earlier call left it.
        con.Close()
        con.Open()
        Dim unit As String


        ' Each of the 16 filled or empty patterns of the four filters has its own branch. For
        ' example, quality "A" and color "Red" with design and size empty gives "quality=@quality
        ' and color=@color". With all four empty, rows are matched on the order sheet number
        ' instead.
        If RadioButton7.Checked = True Then
            Try
                If ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where quality=@quality and design=@design and color=@color and siz=@siz and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where quality=@quality and design=@design and color=@color and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where quality=@quality and design=@design and siz=@siz and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where quality=@quality and design=@design  and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where quality=@quality and color=@color and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where design=@design and color=@color and siz=@siz and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where color=@color and siz=@siz and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where design=@design and color=@color and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where design=@design and siz=@siz and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where quality=@quality and color=@color and siz=@siz and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where quality=@quality and siz=@siz and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then
                    query = "select * from " & tablName & " where  siz=@siz and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where color=@color and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where design=@design and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where quality=@quality and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then
                    query = "select * from " & tablName & " where osno=@osno and instock=1"
                Else
                    query = "select * from " & tablName & " where instock='1'"
                End If
            Catch ex As Exception
                MsgBox("Please Select Quality,Design,Color,Size or Only Quality or Only Design or Only Color or Only Size ", MsgBoxStyle.OkOnly)
            End Try

        Else
            ' Without RadioButton7 no filter is applied and every in-stock row of the table is
            ' listed.
            query = "select * from " & tablName & " where instock='1'"

        End If
        ' All five parameters are bound every time. The chosen query text decides which of them
        ' are actually used.
        Dim cmd As New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@quality", ComboBox9.Text)
        cmd.Parameters.AddWithValue("@design", ComboBox12.Text)
        cmd.Parameters.AddWithValue("@color", ComboBox11.Text)
        cmd.Parameters.AddWithValue("@siz", ComboBox10.Text)
        cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        Dim sdr As MySqlDataReader = cmd.ExecuteReader
        ' i counts the rows added so far. It is also the index of the lishMain item that the
        ' following SubItems calls fill in.
        Dim i As Integer
        Try
            While sdr.Read

                ' dat gets column 11 of each row in the same order as lishMain, so dat(n) belongs
                ' to item n.
                dat.Add(sdr.GetString(11))
                ' Column 1 becomes the item text, followed by columns 0, 2, 3 and 5 as sub-items.
                ' The next sub-item is the size.
                lishMain.Items.Add(sdr.GetString(1))
                lishMain.Items(i).SubItems.Add(sdr.GetString(0))
                lishMain.Items(i).SubItems.Add(sdr.GetString(2))
                lishMain.Items(i).SubItems.Add(sdr.GetString(3))
                lishMain.Items(i).SubItems.Add(sdr.GetString(5))
                ' For tempstock, the size shown is looked up in rawstock by bale number. This uses
                ' the second connection con2, because con still has sdr open and a MySQL
                ' connection allows only one open reader.
                If tablName = "tempstock" Then
                    Try
                        con2.Open()


                        Dim ax
                        ax = "select distinct(siz) from rawstock where baleno=@baleno"
                        Dim cmd2 As New MySqlCommand(ax, con2)
                        cmd2.Parameters.AddWithValue("@baleno", sdr.GetString(1))
                        Dim sdr2 As MySqlDataReader = cmd2.ExecuteReader
                        ' The loop reads at most the first row. If rawstock has no row for the
                        ' bale, GetString throws, and the catch falls back to the row's own column
                        ' 4.
                        While sdr2.Read
                            Exit While
                        End While
                        lishMain.Items(i).SubItems.Add(sdr2.GetString(0))
                        sdr2.Close()
                        con2.Close()
                    Catch ex As Exception
                        lishMain.Items(i).SubItems.Add(sdr.GetString(4))
                        con2.Close()
                    End Try
                Else
                    lishMain.Items(i).SubItems.Add(sdr.GetString(4))
                End If

                ' Column 8 holds the unit as either a letter or a full word, and both forms map to
                ' the same calculateArea call. A unit outside these five makes no call in this
                ' row, so the area column shows cAREA as it already stood.
                If sdr.GetString(8) = "M" Or sdr.GetString(8) = "Meter" Then
                    unit = "Meter"
                    calculateArea(sdr.GetValue(4), "Meter")
                    ElseIf sdr.GetString(8) = "F" Or sdr.GetString(8) = "Feet" Then
                        unit = "Feet"
                        calculateArea(sdr.GetValue(4), "Feet")
                ElseIf sdr.GetString(8) = "Y" Or sdr.GetString(8) = "Yard" Then
                    unit = "Yard"
                    calculateArea(sdr.GetValue(4), "Yard")
                ElseIf sdr.GetString(8) = "I" Or sdr.GetString(8) = "Inch" Then
                    unit = "Inch"
                    calculateArea(sdr.GetValue(4), "Inch")
                    ElseIf sdr.GetString(8) = "P" Or sdr.GetString(8) = "Piece" Then
                        unit = "Piece"
                        calculateArea(sdr.GetValue(4), "Piece")
                End If


                ' The sub-items after the size are the area, column 10, the raw unit text from
                ' column 8 and column 12.
                lishMain.Items(i).SubItems.Add(cAREA)
                lishMain.Items(i).SubItems.Add(sdr.GetString(10))
                lishMain.Items(i).SubItems.Add(sdr.GetString(8))
                lishMain.Items(i).SubItems.Add(sdr.GetValue(12))
                unit = ""
                i += 1
            End While
            ' Label31 shows how many rows were listed. If reading stops on an error, the catch
            ' shows the count reached so far.
            Label31.Text = i
            sdr.Close()
        Catch ex As Exception
            Label31.Text = i
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            sdr.Close()
        End Try

    End Function
    ''' <summary>
    ''' Fills ComboBox1 and ComboBox2 with column 1 of every rawstock row, with no in-stock filter.
    ''' Only the Items lists are cleared, so each call appends the same values to the autocomplete
    ''' sources again.
    ''' </summary>
    Function lod_bleno()
        Try
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            con.Close()
            con.Open()
            Dim q
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            q = "select * from rawstock "
            cmd = New MySqlCommand(q, con)
            dr = cmd.ExecuteReader

            While dr.Read
                ComboBox1.Items.Add(dr.GetString(1))
                ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(1))
                ComboBox2.Items.Add(dr.GetString(1))
                ComboBox2.AutoCompleteCustomSource.Add(dr.GetString(1))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Function
    ''' <summary>
    ''' Set only by the two listFin handlers and used only for the "Currently Showing" label text.
    ''' </summary>
    Dim tableName As String
End Class
