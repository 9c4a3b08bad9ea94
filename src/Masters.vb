''' <summary>
''' Layout and data helpers shared by the master forms (Contractor, Finisher, FinisherList, BuyerList,
''' BuyerDetails, ShipingDetail, Creatematerial, Sizesetting, Finishingtype0, Finishing_Rate). All SQL
''' runs on the open con; values go in as @p0, @p1, ...
''' </summary>
Module Masters

    ''' <summary>Captions and boxes in two columns at the top, the buttons in a row below, the list filling the rest.</summary>
    Sub Lay(ByVal f As Form, ByVal title As String, ByVal caps() As String, ByVal boxes() As Control, ByVal buttons() As Button, Optional ByVal list As ListView = Nothing, Optional ByVal cols() As String = Nothing)
        f.Text = title
        f.StartPosition = FormStartPosition.CenterScreen
        f.ClientSize = New Size(760, If(list Is Nothing, 120 + 30 * caps.Length, 560))
        If list IsNot Nothing Then
            list.View = View.Details
            list.FullRowSelect = True
            list.GridLines = True
            list.HideSelection = False
            list.MultiSelect = False
            list.Dock = DockStyle.Fill
            For Each c As String In cols
                list.Columns.Add(c, 110)
            Next
            f.Controls.Add(list)
        End If
        Dim row As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(8)}
        row.Controls.AddRange(buttons)
        f.Controls.Add(row)
        Dim t As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 2, .Padding = New Padding(8)}
        For k As Integer = 0 To caps.Length - 1
            t.Controls.Add(New Label With {.Text = caps(k), .AutoSize = True, .Anchor = AnchorStyles.Left})
            boxes(k).Width = 300
            t.Controls.Add(boxes(k))
        Next
        f.Controls.Add(t)
        f.Controls.Add(New Label With {.Text = title, .Dock = DockStyle.Top, .Height = 34, .ForeColor = Color.White, .BackColor = Color.SteelBlue, .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font("Tahoma", 12, FontStyle.Bold)})
    End Sub

    Function Cmd(ByVal sql As String, ByVal values() As Object) As MySql.Data.MySqlClient.MySqlCommand
        Dim c As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        For k As Integer = 0 To values.Length - 1
            c.Parameters.AddWithValue("@p" & k, values(k))
        Next
        Return c
    End Function

    ''' <summary>Runs an insert, update or delete; returns the rows it touched.</summary>
    Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Cmd(sql, values).ExecuteNonQuery()
    End Function

    ''' <summary>True when the query finds a row.</summary>
    Function Found(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Dim rd = Cmd(sql, values).ExecuteReader()
        Try
            Return rd.Read()
        Finally
            rd.Close()
        End Try
    End Function

    ''' <summary>Fills a combo (and its autocomplete) with the first column of the query.</summary>
    Sub FillCombo(ByVal cmb As ComboBox, ByVal sql As String, ByVal ParamArray values() As Object)
        cmb.Items.Clear()
        cmb.AutoCompleteCustomSource.Clear()
        cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb.AutoCompleteSource = AutoCompleteSource.CustomSource
        Dim rd = Cmd(sql, values).ExecuteReader()
        Try
            While rd.Read()
                cmb.Items.Add(rd.GetString(0))
                cmb.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
        Finally
            rd.Close()
        End Try
    End Sub

    ''' <summary>Fills the list with one row per record, the columns in query order.</summary>
    Sub FillView(ByVal lv As ListView, ByVal sql As String, ByVal ParamArray values() As Object)
        lv.Items.Clear()
        Dim rd = Cmd(sql, values).ExecuteReader()
        Try
            While rd.Read()
                Dim it = lv.Items.Add(rd.GetString(0))
                For c As Integer = 1 To rd.FieldCount - 1
                    it.SubItems.Add(rd.GetString(c))
                Next
            End While
        Finally
            rd.Close()
        End Try
    End Sub

    ''' <summary>Puts the columns of the first row the query finds into the boxes, in order; False when none.</summary>
    Function FillBoxes(ByVal boxes() As Control, ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Dim rd = Cmd(sql, values).ExecuteReader()
        Try
            If Not rd.Read() Then Return False
            For c As Integer = 0 To boxes.Length - 1
                boxes(c).Text = rd.GetString(c)
            Next
            Return True
        Finally
            rd.Close()
        End Try
    End Function
End Module
