' Drives the order-to-issue side of the finishing form: choosing an order sheet fills lvOrderSheet
' with one row per sheetdetails match of each issueorder entry, showing what is still to issue
' after subtracting the totals recorded in the chosen process's table. Selecting an order row
' fills the size, quantity, remarks and rate boxes, and Add moves a chosen quantity into lvIssue,
' shrinking or removing the source row. Remove reverses that, matching rows by tno. The two lists
' share the form fields index and isuIndex, which the selection handlers set before AddForIssue
' and RemoveFromList read them. Every query runs on the shared connection con, and each reader is
' closed before the next command executes, because a MySqlConnection serves one open reader at a
' time.
Imports MySql.Data.MySqlClient
Partial Public Class frmFinishingOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes: the issueorder rows are first buffered into three parallel lists, so
    ''' that reader is closed before each entry runs its own sheetdetails and finishing-table
    ''' queries. Columns 4, 7 and 8 end up holding the remaining, ordered and already issued
    ''' quantities, and 5 and 9 get placeholders. Column 6 holds tno, which AddForIssue and
    ''' RemoveFromList use to match rows.
    ''' </summary>
    Sub LoadOrderSheetDetail()
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim quer As String
        Dim osList As New List(Of String)
        Dim tnoList As New List(Of String)
        Dim quantity As New List(Of Decimal)

        Dim t As Integer
        Dim ordQt, mIqu As Integer
        Try
            SetStatus("Loading data of " & cmbOrderSheet.Text & ". Please wait...")
            quer = "select osno,tno,quantity from issueorder where osno=@osno"
            cmd = New MySqlCommand(quer, con)
            cmd.Parameters.AddWithValue("@osno", Me.cmbOrderSheet.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                osList.Add(dr.GetValue(0))
                tnoList.Add(dr.GetValue(1))
                quantity.Add(dr.GetValue(2))
            End While
            dr.Close()
            ' Clearing happens only after the first query has been read, so a failure in that
            ' query leaves the old rows in place.
            Me.lvOrderSheet.Items.Clear()
            For t = 0 To osList.Count - 1
                Dim firstRow As Integer = Me.lvOrderSheet.Items.Count
                quer = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(quer, con)
                cmd.Parameters.AddWithValue("@osno", osList.Item(t))
                cmd.Parameters.AddWithValue("@tno", tnoList.Item(t))
                dr = cmd.ExecuteReader
                While dr.Read
                    Me.lvOrderSheet.Items.Add(dr.GetValue(0))
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(1))
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(2))
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(3))
                    ' The issueorder quantity is stored here first; the loop further down reads it
                    ' back and replaces it with the remaining amount.
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add(quantity.Item(t))
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add("---")
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add(tnoList.Item(t))
                    ' Columns 7 and 8 start empty and are filled further down with the ordered and
                    ' issued totals.
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add("")
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add("")
                    ' Column 9 is a placeholder that setdeldate overwrites.
                    Me.lvOrderSheet.Items(lvOrderSheet.Items.Count - 1).SubItems.Add("--")

                End While
                dr.Close()
                ' The issued total restarts for each order entry. The table name is looked up from
                ' the selected finishing process and joined into the SQL text, because a table
                ' name cannot be a parameter.
                mIqu = 0
                quer = "select isuqnty from " & GetFinishingTableName(Me.lbFinishingProcess.Text) & " where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(quer, con)
                cmd.Parameters.AddWithValue("@osno", osList.Item(t))
                ' The rows added above for order entry t start at firstRow.
                cmd.Parameters.AddWithValue("@tno", tnoList.Item(t))
                dr = cmd.ExecuteReader
                While dr.Read
                    ' Sums every matching issue row; with none, the total stays 0.
                    mIqu += dr.GetValue(0)
                End While
                dr.Close()
                ' Every sheetdetails row of this entry gets the same figures. For example, ordered
                ' 100 with issue rows of 30 and 20 gives column 4 = 50, column 7 = 100 and column
                ' 8 = 50. Reading column 4 into an Integer converts the text form of the Decimal
                ' quantity.
                For r As Integer = firstRow To Me.lvOrderSheet.Items.Count - 1
                    ordQt = Me.lvOrderSheet.Items(r).SubItems(4).Text
                    Me.lvOrderSheet.Items(r).SubItems(4).Text = ordQt - mIqu
                    Me.lvOrderSheet.Items(r).SubItems(7).Text = ordQt
                    Me.lvOrderSheet.Items(r).SubItems(8).Text = mIqu
                Next
            Next
            SetReady()
        Catch ex As Exception
            ' A query can fail while its reader is still open; closing it keeps con usable for the
            ' next command.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            SetReady()
            MsgBox(ex.Message)

        End Try
      
    End Sub

    ''' <summary>
    ''' Runs the same ordersheet query once per listed row and writes the last distinct dd value
    ''' returned into column 9. With no rows returned, a row keeps its current text. A failing read
    ''' only closes the reader, and the loop moves on to the next row.
    ''' </summary>
    Function setdeldate()
        Dim dr As MySqlDataReader
        Dim quer As String
        Dim cmd As MySqlCommand
        For x As Integer = 0 To lvOrderSheet.Items.Count - 1 Step 1
            Try
                quer = "select distinct(dd) from ordersheet where osno=@osno"
                cmd = New MySqlCommand(quer, con)
                cmd.Parameters.AddWithValue("@osno", Me.cmbOrderSheet.Text)
                dr = cmd.ExecuteReader
                While dr.Read
                    lvOrderSheet.Items(x).SubItems(9).Text = dr.GetString(0)
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try

        Next
    End Function

    Private Sub cmbOrderSheet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrderSheet.SelectedIndexChanged

        ' LoadOrderSheetDetail picks its finishing table from lbFinishingProcess, so a sheet is
        ' loaded only once a process is chosen.
        If (lbFinishingProcess.SelectedIndex <= -1) Then
            MsgBox("Please select a finishing process!")
        Else
            LoadOrderSheetDetail()
        End If
    End Sub

    Private Sub lvOrderSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvOrderSheet.SelectedIndexChanged
        SetStatus("Processing...")
        btnAdd.Enabled = True
        btnRemove.Enabled = False
        ' Sets the form field index to the last selected row, or -1 when the selection is empty;
        ' in that case nothing after the check runs.
        Dim s As ListView.SelectedIndexCollection = Me.lvOrderSheet.SelectedIndices
        index = -1
        For Each i As Integer In s
            index = i
        Next
        If index < 0 Then Exit Sub
        Me.txtSize.Text = Me.lvOrderSheet.Items(index).SubItems(3).Text
        Me.txtQuantity.Text = Me.lvOrderSheet.Items(index).SubItems(4).Text
        ' The rate starts at 0.00 and keeps that value unless set_len_rate finds a non-empty rate.
        Me.txtRate.Text = "0.00"
        Me.txtRemarks.Text = Me.lvOrderSheet.Items(index).SubItems(5).Text
        ' set_len_rate reads index, so it must run before index is changed below.
        set_len_rate()
        ' Leaving index at 0 rather than -1 lets the guard in AddForIssue pass; AddForIssue then
        ' takes the row again from the selection.
        index = 0
        SetReady()
    End Sub

    Function set_len_rate()
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Dim x As String
        Try
            x = "select distinct(rate),ratein from finishingrate where qulty=@qulty and design=@design and fintype=@fintype"
            cmd = New MySqlCommand(x, con)
            cmd.Parameters.AddWithValue("@qulty", Me.lvOrderSheet.Items(index).SubItems(0).Text)
            cmd.Parameters.AddWithValue("@design", Me.lvOrderSheet.Items(index).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@fintype", Me.lbFinishingProcess.Text)
            dr = cmd.ExecuteReader
            If dr.Read AndAlso Not dr.GetString(0) = "" Then
                Me.txtRate.Text = dr.GetString(0)
                Dim unit As String = ""
                unit = dr.GetString(1)
                If unit = "M" Then
                    unit = "Meter"
                ElseIf unit = "F" Then
                    unit = "Feet"
                ElseIf unit = "Y" Then
                    unit = "Yard"
                ElseIf unit = "I" Then
                    unit = "Inch"
                ElseIf unit = "P" Then
                    unit = "Piece"
                End If
                Me.cmbratein.Text = unit
            End If
            dr.Close()

        Catch ex As Exception
            dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Filters on the order sheet in cmbOrderSheet and the given tno. Returns the last maxissuebale
    ''' read, or "Meter" when no row matches.
    ''' </summary>
    Function GetOrderSheetLength(ByVal osno As String, ByVal tno As String) As String
        SetStatus("Reading Ordersheet unit. Please wait...")
        Dim q As String = "select maxissuebale from sheetdetails where osno=@osno and tno=@tno"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@osno", Me.cmbOrderSheet.Text)
        cmd.Parameters.AddWithValue("@tno", tno)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Dim a As String = "Meter"
        While dr.Read
            a = dr.GetValue(0)
        End While
        dr.Close()
        SetReady()
        Return a
    End Function

    Sub AddForIssue()
        If index < 0 Then Exit Sub
        SetStatus("Processing...")
        Dim amount As String
        ' index is taken again from the current selection, keeping the last selected row.
        Dim s As ListView.SelectedIndexCollection = Me.lvOrderSheet.SelectedIndices
        For Each i As Integer In s
            index = i
        Next
        Dim quantity, ordquantity As Integer

        ' Both texts are converted to Integer. A quantity above the remaining amount is refused
        ' with a message, and nothing changes.
        quantity = Me.txtQuantity.Text
        ordquantity = lvOrderSheet.Items(index).SubItems(4).Text

        If (quantity > ordquantity) Then
            MsgBox("Please enter valid quantity!")
            Exit Sub
        End If
        Dim unit As String
        unit = Me.cmbratein.Text
        ' calculateArea gets the size text and the unit from cmbratein, and cAREA is read right
        ' after, so the call must come first; amount is cAREA times the quantity.
        calculateArea(Me.txtSize.Text, unit)
        amount = cAREA * quantity
        ' The issue row's columns are 0 quality, 1 design, 2 color, 3 size, 4 quantity, 5 amount,
        ' 6 remarks, 7 unit, 8 tno, 9 rate and 10 due date. Column 11, the penalty, is added only
        ' when RadioButton2 is checked. RemoveFromList relies on columns 4 and 8.
        Me.lvIssue.Items.Add(Me.lvOrderSheet.Items(index).Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.lvOrderSheet.Items(index).SubItems(1).Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.lvOrderSheet.Items(index).SubItems(2).Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.txtSize.Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.txtQuantity.Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(amount)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.txtRemarks.Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(unit)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.lvOrderSheet.Items(index).SubItems(6).Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.txtRate.Text)
        Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.dtpDatDue.Text)
        If (Me.RadioButton2.Checked = True) Then
            Me.lvIssue.Items(Me.lvIssue.Items.Count - 1).SubItems.Add(Me.txtPenalty.Text)
        End If
        ' For example, with 50 remaining, issuing 20 leaves 30, while issuing all 50 removes the
        ' order row.
        If (quantity < ordquantity) Then
            Me.lvOrderSheet.Items(index).SubItems(4).Text = ordquantity - quantity
        Else
            Me.lvOrderSheet.Items.RemoveAt(index)
        End If
        ' Resetting index makes a further call exit until a selection sets it again.
        index = -1
        SetReady()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddForIssue()
        ' The penalty box goes back to 0 after an Add click; the double-click path leaves it as it
        ' is.
        Me.txtPenalty.Text = 0
    End Sub

    Private Sub lvOrderSheet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvOrderSheet.DoubleClick
        AddForIssue()
    End Sub

    Private Sub lvIssue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvIssue.SelectedIndexChanged
        ' A selection in lvIssue switches the buttons from adding to issuing.
        btnAdd.Enabled = False
        btnIssue.Enabled = True
        Dim s As ListView.SelectedIndexCollection = Me.lvIssue.SelectedIndices
        isuIndex = -1
        For Each i As Integer In s
            ' isuIndex keeps the last selected row and is -1 when the selection becomes
            ' empty.
            isuIndex = i
        Next

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        RemoveFromList()
    End Sub

    Sub RemoveFromList()
        ' Proceeds only when isuIndex points at an existing issue row.
        If Me.lvIssue.Items.Count = 0 OrElse isuIndex < 0 OrElse isuIndex >= Me.lvIssue.Items.Count Then Exit Sub
        SetStatus("Processing...")
        If MsgBox("Sure to remove?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' This local index hides the form field of the same name, so the search leaves the
            ' field untouched.
            Dim index As Integer = 0
            Dim isFound As Boolean = False
            ' Matches on tno, comparing order column 6 with issue column 8; the first match wins.
            For index = 0 To Me.lvOrderSheet.Items.Count - 1 Step 1
                If (Me.lvOrderSheet.Items(index).SubItems(6).Text = Me.lvIssue.Items(isuIndex).SubItems(8).Text) Then
                    isFound = True
                    Exit For
                End If
            Next
            ' For example, an order row showing 30 and a removed issue row of 20 end at 50.
            If (isFound = True) Then
                ' A found row gets the removed amount added back to what was there.
                Me.lvOrderSheet.Items(index).SubItems(4).Text = CInt(Me.lvOrderSheet.Items(index).SubItems(4).Text) + CInt(Me.lvIssue.Items(isuIndex).SubItems(4).Text)
            Else
                ' A row that is no longer in the order list is built again, either from
                ' sheetdetails or from the issue row itself, with the removed amount left.
                If (RadioButton1.Checked = True) Then
                    ' AddDataOfTNO reads sheetdetails, and AddFullIssuedData copies the issue row.
                    ' Either way the new row has seven columns ending at tno, not the ten that
                    ' LoadOrderSheetDetail builds.
                    AddDataOfTNO(Me.cmbOrderSheet.Text, Me.lvIssue.Items(isuIndex).SubItems(8).Text)
                Else
                    AddFullIssuedData()
                End If
                ' The rebuilt row is taken to be the last one, and its quantity becomes the
                ' removed issue quantity.
                Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems(4).Text = Me.lvIssue.Items(isuIndex).SubItems(4).Text
            End If
            Me.lvIssue.Items.RemoveAt(isuIndex)
            isuIndex = -1

        End If
        ' Status returns to ready whether or not the removal was confirmed.
        SetReady()


    End Sub

    Private Sub lvIssue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvIssue.DoubleClick
        Me.btnIssue.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the last quantity read for the sheet and tno, or 0 when no row matches.
    ''' </summary>
    Function GetQuantity(ByVal osno As String, ByVal tno As Integer) As Integer
        SetStatus("Reading Ordersheet actual quantity...")
        Dim q As String = "select quantity from sheetdetails where osno=@osno and tno=@tno"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@osno", osno)
        cmd.Parameters.AddWithValue("@tno", tno)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Dim a As Integer
        While dr.Read
            a = dr.GetValue(0)
        End While
        dr.Close()
        Return a
    End Function

    Function GetIssuedQuantity(ByVal osno As String, ByVal tno As Integer) As Integer
        SetStatus("Reading actual issued quantity...")
        ' Uses the receive-side process list lbRFinishingProcess and the challan in cmbChallan,
        ' not lbFinishingProcess. Returns the last isuqnty read, or 0 with no match.
        Dim q As String = "select isuqnty from " & Me.GetFinishingTableName(Me.lbRFinishingProcess.Text) & " where osno=@osno and tno=@tno and challan=@challan"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@osno", osno)
        cmd.Parameters.AddWithValue("@tno", tno)
        cmd.Parameters.AddWithValue("@challan", Me.cmbChallan.Text)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Dim a As Integer
        While dr.Read
            a = dr.GetValue(0)
        End While
        dr.Close()
        Return a
    End Function

    ''' <summary>
    ''' Filters on cmbOrderSheet and the given tno and appends one seven-column row per match:
    ''' quality, design, color, size, quantity, remarks and tno. The caller then replaces column 4.
    ''' </summary>
    Sub AddDataOfTNO(ByVal osno As String, ByVal tno As Integer)
        SetStatus("Reverting data...")
        Dim q As String = "select quality,design,color,siz,quantity,remarks,tno from sheetdetails where osno=@osno and tno=@tno"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@osno", Me.cmbOrderSheet.Text)
        cmd.Parameters.AddWithValue("@tno", tno)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            Me.lvOrderSheet.Items.Add(dr.GetValue(0))
            Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(1))
            Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(2))
            Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(3))
            Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(4))
            Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(5))
            Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(dr.GetValue(6))
        End While
        dr.Close()
        SetReady()
    End Sub


    Sub AddFullIssuedData()
        ' isuIndex is taken again from lvIssue's selection. Column 4 comes from GetIssuedQuantity
        ' with osname and the row's tno, column 5 from the issue remarks, and column 6 from the
        ' tno.
        Dim q As ListView.SelectedIndexCollection = Me.lvIssue.SelectedIndices
        For Each i As Integer In q
            isuIndex = i
        Next
        Me.lvOrderSheet.Items.Add(Me.lvIssue.Items(isuIndex).Text)
        Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(Me.lvIssue.Items(isuIndex).SubItems(1).Text)
        Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(Me.lvIssue.Items(isuIndex).SubItems(2).Text)
        Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(Me.lvIssue.Items(isuIndex).SubItems(3).Text)
        Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(GetIssuedQuantity(osname, Me.lvIssue.Items(isuIndex).SubItems(8).Text))
        Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(Me.lvIssue.Items(isuIndex).SubItems(6).Text)
        Me.lvOrderSheet.Items(Me.lvOrderSheet.Items.Count - 1).SubItems.Add(Me.lvIssue.Items(isuIndex).SubItems(8).Text)
    End Sub

    Private Sub lvIssue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvIssue.KeyDown
        ' The Delete key gives the same confirmed removal as the Remove button.
        If e.KeyCode = Keys.Delete Then
            RemoveFromList()
        End If
    End Sub


    ''' <summary>
    ''' The labels take the last finisher row read for the id in cmbFinId; with no match they keep
    ''' their old text.
    ''' </summary>
    Sub LoadFinisherData()
        SetStatus("Loading finisher detail...")
        Dim quer As String = "select nam,street,mobile from finisher where fid=@fid"
        Dim cmd As New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@fid", Me.cmbFinId.Text)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            Me.lblfName.Text = "Name: " & dr.GetValue(0)
            Me.lblfAddress.Text = "Address: " & dr.GetValue(1)
            Me.lblfContact.Text = "Contact: " & dr.GetValue(2)
        End While
        dr.Close()
        SetReady()
    End Sub

    Private Sub cmbFinId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinId.SelectedIndexChanged
        LoadFinisherData()
    End Sub

    ''' <summary>
    ''' Prefixes the tablename with "Finishi". The last row read wins, and with no match the result
    ''' is Nothing.
    ''' </summary>
    Function GetFinishingTableName(ByVal FinishingName As String) As String
        Dim q As String = "select tablename from finishingtype2 where finishingname=@finishingname"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@finishingname", FinishingName)
        Dim a As String
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            a = "Finishi" & dr.GetValue(0)
        End While
        dr.Close()
        Return a
    End Function

    ''' <summary>
    ''' Same lookup as GetFinishingTableName (the process lists come from finishingtype2), with the
    ''' prefix "fRecieve".
    ''' </summary>
    Function GetFinishingRecieveTableName(ByVal FinishingName As String) As String
        ' Returns Nothing when no finishingtype2 row matches; with several matches, it returns the
        ' last one read.
        Dim q As String = "select tablename from finishingtype2 where finishingname=@finishingname"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@finishingname", FinishingName)
        Dim a As String
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            a = "fRecieve" & dr.GetValue(0)
        End While
        dr.Close()
        Return a
    End Function

End Class
