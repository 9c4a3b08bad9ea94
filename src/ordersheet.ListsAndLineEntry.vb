' Fills the order sheet's pick lists from the database, finds the next free bale number, checks a
' typed size and the required fields, and appends each entered line to the list view. loadAll runs
' five distinct-value queries in turn on the shared connection con, closing each reader before the
' next one opens. createBaleNo sets SBale to one past the highest stored endbale. AddToList
' records the current bale range, then advances SBale by the quantity and puts the next range into
' txtBales through GenerateBaleNos. FindStartEndBale later reads the first and last row's bale
' ranges into StrtBale and EnBale.
Imports MySql.Data.MySqlClient

Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Items are appended and never cleared, so a second call lists every value twice. An error
    ''' while reading is swallowed and leaves a partly filled list. Errors thrown by ExecuteReader
    ''' itself are outside the Try and reach the caller.
    ''' </summary>
    Function loadAll() As Boolean
Strt:
        ''Filling all buyercode
        Dim cmd As MySqlCommand
        Dim myReader As MySqlDataReader
        Dim aa As String
        aa = "select distinct(bcode) from buyer"
        cmd = New MySqlCommand(aa, con)
        ' Buyer codes go only to txtbuyercode and its autocomplete. Unlike the lists below, there
        ' is no matching cmbP box and no ORDER BY.
        myReader = cmd.ExecuteReader()
        Try

            While myReader.Read()
                txtbuyercode.Items.Add(myReader.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add(myReader.GetString(0))
            End While
            myReader.Close()
        Catch ex As Exception
        Finally
            ' Closing in Finally frees the connection even when reading fails. The next
            ' ExecuteReader on con needs the previous reader closed.
            myReader.Close()
        End Try
        aa = "select distinct(quality) from quality order by quality " ''Loading all qualities
        Dim cmd2 As New MySqlCommand(aa, con)
        Dim myReader2 As MySqlDataReader
        ' Each quality feeds three targets: txtquality, cmbPquality and txtquality's autocomplete
        ' source. The design, color and shape blocks below repeat this pattern with their own
        ' controls.
        myReader2 = cmd2.ExecuteReader()
        Try
            While myReader2.Read()
                txtquality.Items.Add(myReader2.GetString(0))
                cmbPquality.Items.Add(myReader2.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(myReader2.GetString(0))
            End While
            myReader2.Close()
        Catch ex As Exception
        Finally
            myReader2.Close()
        End Try
        aa = "select distinct(design) from design order by design "
        Dim cmd3 As New MySqlCommand(aa, con)
        Dim myReader3 As MySqlDataReader
        myReader3 = cmd3.ExecuteReader()
        Try
            While myReader3.Read()
                txtdesign.Items.Add(myReader3.GetString(0))
                cmbPdesign.Items.Add(myReader3.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(myReader3.GetString(0))
            End While
            myReader3.Close()
        Catch ex As Exception
        Finally
            myReader3.Close()
        End Try
        aa = "select distinct(color) from color order by color "
        Dim cmd4 As New MySqlCommand(aa, con)
        Dim myReader4 As MySqlDataReader
        myReader4 = cmd4.ExecuteReader()
        Try
            While myReader4.Read()
                txtcolor.Items.Add(myReader4.GetString(0))
                cmbPcolor.Items.Add(myReader4.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(myReader4.GetString(0))
            End While
        Catch ex As Exception
        Finally
            myReader4.Close()
        End Try
        aa = "select distinct(shape) from shape order by shape "
        Dim cmd5 As New MySqlCommand(aa, con)
        Dim myReader5 As MySqlDataReader
        myReader5 = cmd5.ExecuteReader()
        Try
            While myReader5.Read()
                txtshape.Items.Add(myReader5.GetString(0))
                cmbPshape.Items.Add(myReader5.GetString(0))
                txtshape.AutoCompleteCustomSource.Add(myReader5.GetString(0))
            End While
            myReader5.Close()
        Catch ex As Exception
        Finally
            myReader5.Close()
        End Try
    End Function

    Function createBaleNo() As Boolean
        Dim END_BALE As Integer = 0

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim aa As String
        aa = "select endbale from sheetdetails"
        cmd = New MySqlCommand(aa, con)
        ' Every endbale row is scanned. Non-numeric values are skipped by the IsNumeric test.
        reader = cmd.ExecuteReader
        Try
            While reader.Read
                ' END_BALE keeps the highest numeric endbale seen, since no ORDER BY is given. The
                ' string is converted to Integer implicitly.
                If IsNumeric(reader.GetString(0)) AndAlso CInt(reader.GetString(0)) > END_BALE Then END_BALE = reader.GetString(0)
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try
        ' With endbale values 40, "abc" and 120, END_BALE ends at 120 and SBale becomes 121. An
        ' empty table or one with no numeric values gives SBale = 1.
        SBale = END_BALE + 1
    End Function

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The data entry form opens only on Yes and is shown modally, so this form waits until it
        ' closes.
        Dim a As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "Conformation")
        If a = DialogResult.Yes Then
            Dim d As New dataentry
            d.ShowDialog()
            d.Focus()
        End If
    End Sub


    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        ' fst is cleared before minimizing. The border is switched to FixedDialog for the
        ' minimized state.
        fst = False
        Me.WindowState = FormWindowState.Minimized
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
    End Sub

    Private Sub ordersheet_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub txtsize_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsize.KeyDown
        ' Enter moves focus from size to shape, matching the column order used in AddToList.
        If e.KeyCode = Keys.Enter Then txtshape.Focus()
    End Sub


    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtsize.LostFocus
        Try
            If txtsize.Text = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Exit Sub
            End If

            If Not check_size(txtsize.Text) Then
            End If
            ' When the buyer design box is empty it takes the design name. This runs only if the
            ' size is not blank, since a blank size exits early.
            If TxtByrdgn.Text = "" Then TxtByrdgn.Text = txtdesign.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Splits the size at its first x or X, then rejects the entry when there is more than one x or
    ''' when either side has more than one decimal point. A size with no x at all passes. "5.2x8"
    ''' gives FyT "5.2" and LyT "8" and returns True. "5x8x2" has two x's and "5..2x8" has two dots
    ''' on the left, so both return False.
    ''' </summary>
    Function check_size(ByVal strSize As String) As Boolean
        'All Identifing All Special Chars
        Dim NP As Boolean = False 'Normal Code Processing
        Dim FyT As String  'Size First No
        Dim LyT As String  'Last number 
        Dim I As Integer
        Dim xlen As Integer
        For I = 1 To strSize.Length
            If Mid(strSize, I, 1) = "x" Or Mid(strSize, I, 1) = "X" Then
                FyT = Trim(Mid(strSize, 1, I - 1))
                LyT = Trim(Mid(strSize, I + 1))
                NP = True
                Exit For
            End If
        Next
        xlen = 0
        If NP Then
            For I = 1 To strSize.Length
                If Mid(strSize, I, 1) = "x" Or Mid(strSize, I, 1) = "X" Then
                    xlen = xlen + 1
                Else
                End If
            Next
            If xlen > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            xlen = 0
            'Counting number of decimals in first size
            For I = 1 To FyT.Length
                If Mid(FyT, I, 1) = "." Then
                    xlen = xlen + 1
                End If
            Next
            If xlen > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            xlen = 0
            'Counting number of decimals in 2nd size
            For I = 1 To LyT.Length
                If Mid(LyT, I, 1) = "." Then
                    xlen = xlen + 1
                End If
            Next
        End If
        ' This check applies to the count from the second half. When no x was found, xlen is still
        ' 0 here, so the result is True.
        If xlen > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Return True
    End Function

    Function ValidateText() As Boolean
        ' Only the literal text "#error" is caught as a bad size; other formats are left to
        ' check_size.
        If txtsize.Text = "#error" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Exclamation, "Invaid Size Entered")
            Return False
        End If
        If txtweight.Text = "" Then
            ' Defaulting the weight lets AddToList convert it with Convert.ToDecimal. The required
            ' fields are then checked in form order, and only the first empty one gets focus.
            txtweight.Text = "0.000"
        End If
        If txtquality.Text = "" Then
            MsgBox("Please Enter Quality", MsgBoxStyle.Exclamation, "Required")
            txtquality.Focus()
            Return False
        ElseIf txtdesign.Text = "" Then
            MsgBox("Please Enter Design", MsgBoxStyle.Exclamation, "Required")
            txtdesign.Focus()
            Return False
        ElseIf txtcolor.Text = "" Then
            MsgBox("Please Enter Color", MsgBoxStyle.Exclamation, "Required")
            txtcolor.Focus()
            Return False
        ElseIf txtsize.Text = "" Then
            MsgBox("Please Enter Size", MsgBoxStyle.Exclamation, "Required")
            txtsize.Focus()
            Return False
        ElseIf txtquantity.Text = "" Then
            MsgBox("Please Enter Quantity", MsgBoxStyle.Exclamation, "Required")
            txtquantity.Focus()
            Return False
        Else
            Return True
        End If
    End Function


    Public Function AddToList() As Boolean
        Dim len As String
        Dim cnt As Integer
        Dim v1, v2, v3, v4 As String
        If rdMeter.Checked Then
            len = "M"
        ElseIf rdFeet.Checked Then : len = "F"
        ElseIf RadioButton1.Checked Then : len = "Y"
        ElseIf RadioButton2.Checked Then : len = "I"
        ElseIf RadioButton3.Checked Then : len = "P"
        End If
        'Checking the duplication of items in the order sheet
        For I As Integer = 0 To list.Items.Count - 1

            ' Columns 0 to 3 hold quality, design, color and size. A row matching all four asks
            ' for confirmation, and answering No leaves the list unchanged.
            v1 = list.Items.Item(I).Text
            v2 = list.Items.Item(I).SubItems(1).Text
            v3 = list.Items.Item(I).SubItems(2).Text
            v4 = list.Items.Item(I).SubItems(3).Text
            If txtquality.Text = v1 And txtdesign.Text = v2 And txtcolor.Text = v3 And txtsize.Text = v4 Then
                Dim b As DialogResult = MsgBox("This Quality,Design,Color and Size are Already Exist in the List .Do You Want To Continue ?", MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "Conformation")
                If b = DialogResult.No Then Exit Function
            End If

        Next
        ' The count taken before Add equals the new item's index, so cnt addresses the row just
        ' added.
        cnt = list.Items.Count

        list.Items.Add(txtquality.Text)
        ' Rows with even index (0, 2, 4, ...) are shaded light sky blue, so the colour alternates
        ' row by row.
        If cnt Mod 2 = 0 Then
            list.Items.Item(cnt).BackColor = Color.LightSkyBlue
        Else

        End If
        list.Items.Item(cnt).SubItems.Add(txtdesign.Text)
        list.Items.Item(cnt).SubItems.Add(txtcolor.Text)

        list.Items.Item(cnt).SubItems.Add(txtsize.Text)
        list.Items.Item(cnt).SubItems.Add(txtshape.Text)
        list.Items.Item(cnt).SubItems.Add(txtquantity.Text)


        list.Items.Item(cnt).SubItems.Add(txtremarks.Text)

        ' Column 7 is the bale range. FindStartEndBale reads it from the first and last rows.
        list.Items.Item(cnt).SubItems.Add(txtBales.Text)

        ' Weight is stored with three decimals and rate with two. txtRate must hold text that
        ' Convert.ToDecimal accepts.
        list.Items.Item(cnt).SubItems.Add(Format(Convert.ToDecimal(txtweight.Text), "0.000"))
        list.Items.Item(cnt).SubItems.Add(txthsn.Text)
        list.Items.Item(cnt).SubItems.Add(Format(Convert.ToDecimal(txtRate.Text), "0.00"))
        ' Column 11 is left blank here. The columns after it hold warp, weft, pht, ply, ComboBox1
        ' and the unit letter.
        list.Items.Item(cnt).SubItems.Add("")
        list.Items.Item(cnt).SubItems.Add(txtWarp.Text)
        list.Items.Item(cnt).SubItems.Add(txtWeft.Text)
        list.Items.Item(cnt).SubItems.Add(txtpht.Text)
        list.Items.Item(cnt).SubItems.Add(txtply.Text)
        list.Items.Item(cnt).SubItems.Add(ComboBox1.Text)
        list.Items.Item(cnt).SubItems.Add(len)
        ' The quantity text is converted implicitly to a number. With SBale 101 and quantity 5,
        ' SBale becomes 106 and TotQuantity grows by 5.
        SBale = SBale + txtquantity.Text   ''Increase bale number
        TotQuantity += txtquantity.Text

        ' This runs before the quantity is cleared, so with the figures above txtBales becomes
        ' "106-110", the range for the next line.
        txtBales.Text = GenerateBaleNos(txtquantity.Text)
        txtquantity.Text = ""
        txtquality.Focus()
    End Function
    Function GenerateBaleNos(ByVal intBales As Integer) As String
        ' Returns an inclusive range of intBales numbers starting at SBale. SBale 106 with 5 bales
        ' gives "106-110".
        Return SBale & "-" & SBale + intBales - 1

    End Function

    ''' <summary>
    ''' Uses the same radio-button-to-letter mapping as AddToList but sets the form-level len rather
    ''' than a local one.
    ''' </summary>
    Function FindLen() As Boolean
        If rdMeter.Checked Then
            len = "M"
        ElseIf rdFeet.Checked Then : len = "F"
        ElseIf RadioButton1.Checked Then : len = "Y"
        ElseIf RadioButton2.Checked Then : len = "I"
        ElseIf RadioButton3.Checked Then : len = "P"
        End If
    End Function

    Function FindStartEndBale() As Boolean
        Dim V As String
        Dim c As Short = 1
        ' Start bale is the text before the first "-" in row 0's bale column. End bale is the text
        ' after the first "-" in the last row's column. This assumes the list has at least one
        ' row. "1-5" then "6-12" gives StrtBale "1" and EnBale "12".
        V = list.Items.Item(0).SubItems(7).Text
        For c = 1 To V.Length
            If Mid(V, c, 1) = "-" Then
                StrtBale = Trim(Mid(V, 1, c - 1))
                Exit For
            End If
        Next
        V = list.Items.Item(list.Items.Count - 1).SubItems(7).Text
        For c = 1 To V.Length
            If Mid(V, c, 1) = "-" Then
                EnBale = Trim(Mid(V, c + 1))
                Exit For
            End If
        Next
    End Function
End Class
