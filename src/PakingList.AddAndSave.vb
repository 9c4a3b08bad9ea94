' Implements the add-to-list and save steps of the packing list form. Button8 validates the entry
' fields and appends carpets to the PackingList view, either one typed entry or, in stock mode, a
' run of rows taken one at a time from the top of the stocks list: fill_from_stock copies a stock
' row into the entry fields and LoadInPackingList turns those fields into a list row and grows the
' form-level totals. Button4 chooses saveInvoice or updateInvoice from its own caption, and the
' database helpers write list rows and form fields with positional parameterised inserts over the
' shared connection con. Both the add path and the save path rely on the fixed column order of
' PackingList rows set by LoadInPackingList.
Imports dbBR
Imports MySql.Data.MySqlClient
Imports CIS757365722073657474696e67

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds carpets to PackingList. With RadioButton7 checked it takes TextBox1 rows from the
    ''' stocks list; otherwise it adds the single entry in the text boxes.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim row, count_fill As Integer
        If RadioButton7.Checked Then
            If (TextBox1.Text = "") Then
                MsgBox("Quantity Field is Empty,Please Fill it.")
                Exit Sub
            End If
            If (txtsno.Text = "") Then
                MsgBox("Serial No Field is Empty,Please Fill it.")
                Exit Sub
            End If
            stocks.Focus()
            ' The text is converted to a number for this comparison, so a non-numeric quantity
            ' is rejected first with a message.
            If Not IsNumeric(TextBox1.Text) Then
                MsgBox("Qnty entered is not a number.")
                Exit Sub
            End If
            ' TextBox1 is converted to a number for this comparison, so a quantity of 4 with 3
            ' stock rows is rejected here.
            If (TextBox1.Text > stocks.Items.Count) Then
                MsgBox("Qnty entered is greater than the availablity.")
                Exit Sub
            End If

            Dim stock, actqnty As Integer
            stock = 0
            actqnty = 0
            ' A non-numeric txtstkqnt throws here, because the text is converted to Integer.
            stock = txtstkqnt.Text
            actqnty = stock
            If (TextBox1.Text > stock) Then
                MsgBox("Qnty entered is greater than the availablity.")
                Exit Sub
            End If
            If (TextBox1.Text < 1) Then
                MsgBox("Qnty entered is less than 1")
                Exit Sub
            End If

            ' Loads stock row 0 into the entry fields so the empty-field check and duplicate check
            ' below see real values in stock mode.
            count_fill = 0
            fill_from_stock(count_fill)
        End If
        Dim pak_len_type As String = ""
        If txtBaleNo.Text = Nothing Or txtcarpetno.Text = Nothing Or txtquality.Text = Nothing Or txtdesign.Text = Nothing Or txtcolor.Text = Nothing Or txtsize.Text = Nothing Or txtOrderNo.Text = Nothing Then
            MsgBox("Some fields are empty", MsgBoxStyle.Exclamation, "Empty Fields Error!")
            Exit Sub
        End If
        Panellable.Visible = False
        ' Column 5 of a PackingList row holds the carpet number. In stock mode only the first
        ' stock row's carpet number is checked, since that is what fill_from_stock put into
        ' txtcarpetno.
        For row = 0 To PackingList.Items.Count - 1
            If PackingList.Items(row).SubItems(5).Text = txtcarpetno.Text Then
                MsgBox("This Carpet No is Already Added , Please select other carpet no", MsgBoxStyle.Exclamation, "Selection Error!")
                txtcarpetno.Focus()
                Exit Sub
            End If
        Next
        Dim maxserialno As Integer
        '' loading to packinglist 
        Dim temp_barcode As String
        temp_barcode = ""
        If txtlen.Text = "Meter" Then
            pak_len_type = "M"
        ElseIf txtlen.Text = "Feet" Then
            pak_len_type = "F"
        ElseIf txtlen.Text = "Yard" Then
            pak_len_type = "Y"
        ElseIf txtlen.Text = "Inch" Then
            pak_len_type = "I"
        Else
            pak_len_type = "P"
        End If
        If RadioButton7.Checked Then
            Dim temp3 As Integer
            Dim temp2 As Integer
            Dim count_pcperrow As Integer
            temp3 = 0
            If TextBox2.Text = "" Then
                ' The prompt only appears when TextBox2 is empty. Its default answer is 1, which
                ' advances the bale number after every row.
                Dim pcsInput As String = InputBox("Enter Pcs per Roll Value", "Step", 1)
                If Not IsNumeric(pcsInput) Then
                    MsgBox("Pcs per Roll Value must be a number.")
                    Exit Sub
                End If
                count_pcperrow = pcsInput
            Else
                count_pcperrow = TextBox2.Text

            End If
            ' temp2 is never assigned, so each pass fills from row 0; RemoveAt(0) then shifts the
            ' next stock row to the top. For quantity 5 and 2 pcs per roll, rows get bale B, B,
            ' B+1, B+1, B+2 and txtBaleNo ends at B+2.
            For row = 0 To TextBox1.Text - 1
                fill_from_stock(temp2)
                LoadInPackingList()
                labTotalNoOfCartons.Text = totalCartons
                labTotalPcs.Text = totalpcs
                stocks.Items.RemoveAt(0)
                temp3 = temp3 + 1
                ' With a pcs-per-roll value of 0 or less, temp3 never equals it after the
                ' increment, so the bale number stays fixed for the whole run.
                If temp3 = count_pcperrow Then
                    temp3 = 0
                    ' txtBaleNo must be numeric here or the conversion throws partway through the
                    ' run, after earlier rows were already added and removed from stocks.
                    maxserialno = txtBaleNo.Text + 1
                    txtBaleNo.Text = maxserialno
                End If
            Next

            ' Setting 0 rather than empty means the next stock run skips the prompt and reads 0
            ' from TextBox2.
            TextBox2.Text = 0
            TextBox1.Text = ""
        Else
            LoadInPackingList()
            labTotalNoOfCartons.Text = totalCartons
            labTotalPcs.Text = totalpcs
            ' In single-entry mode the bale number is left unchanged; only the serial number below
            ' advances.
            Dim tempbaleno As String
            tempbaleno = txtBaleNo.Text
            Try
                txtBaleNo.Text = tempbaleno
            Catch ex As Exception
                txtBaleNo.Text = tempbaleno
            End Try
        End If
        ' The serial number advances once per click, so all rows of one stock run share the same
        ' txtsno value. A non-numeric value leaves the box as it was.
        Try
            Dim maxsno As Integer
            maxsno = txtsno.Text + 1
            txtsno.Text = maxsno
        Catch ex As Exception
        End Try
        txtBaleNo.Focus()
    End Sub
    ''' <summary>
    ''' Copies stock row indexForStockList into the entry fields by column: 0 carpet no, 1 quality,
    ''' 2 design, 3 colour, 4 size, 6 order no, 7 length type, 8 shape, 9 to Labeltno. An index past
    ''' the last row throws. Weights are reset to 0 and the carton and quantity labels to 1, so each
    ''' stock row counts once in the totals.
    ''' </summary>
    Function fill_from_stock(ByVal indexForStockList As Integer)
        txtcarpetno.Text = stocks.Items(indexForStockList).SubItems(0).Text
        txtquality.Text = stocks.Items(indexForStockList).SubItems(1).Text
        txtdesign.Text = stocks.Items(indexForStockList).SubItems(2).Text
        txtcolor.Text = stocks.Items(indexForStockList).SubItems(3).Text
        txtsize.Text = stocks.Items(indexForStockList).SubItems(4).Text
        txtshape.Text = stocks.Items(indexForStockList).SubItems(8).Text
        txtGrWt.Text = 0
        txtWt.Text = 0
        txtOrderNo.Text = stocks.Items(indexForStockList).SubItems(6).Text
        Txtchgordr.Text = stocks.Items(indexForStockList).SubItems(6).Text
        labelNoOfCarton.Text = 1
        LabelQuantity.Text = 1
        labLengthType.Text = stocks.Items(indexForStockList).SubItems(7).Text
        Labeltno.Text = stocks.Items(indexForStockList).SubItems(9).Text
    End Function
    ''' <summary>
    ''' Appends the entry fields as one row and adds to the running totals. The length code is
    ''' derived again here from txtlen, with P for any value other than the four named units.
    ''' </summary>
    Function LoadInPackingList() As Boolean
        Dim intRowCount As Integer
        Dim pak_len_type As String
        pak_len_type = ""
        If txtlen.Text = "Meter" Then
            pak_len_type = "M"
        ElseIf txtlen.Text = "Feet" Then
            pak_len_type = "F"
        ElseIf txtlen.Text = "Yard" Then
            pak_len_type = "Y"
        ElseIf txtlen.Text = "Inch" Then
            pak_len_type = "I"
        Else
            pak_len_type = "P"
        End If
        intRowCount = PackingList.Items.Count
        ' Resulting columns are 0 bale, 1 quality, 2 design, 3 colour, 4 size, 5 carpet no, 6
        ' length code, 7 pc, 8 shape, 9 changed order, 10 gross weight, 11 weight, 12 rate, 13
        ' order no, 14 length type, 15 Labeltno, 16 hsn, 17 serial no. The save helpers index rows
        ' by these positions.
        PackingList.Items.Add(txtBaleNo.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtquality.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtdesign.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtcolor.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtsize.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtcarpetno.Text)
        PackingList.Items(intRowCount).SubItems.Add(pak_len_type)
        PackingList.Items(intRowCount).SubItems.Add(txtpc.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtshape.Text)
        PackingList.Items(intRowCount).SubItems.Add(Txtchgordr.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtGrWt.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtWt.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtRate.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtOrderNo.Text)


        PackingList.Items(intRowCount).SubItems.Add(labLengthType.Text)
        PackingList.Items(intRowCount).SubItems.Add(Labeltno.Text)
        PackingList.Items(intRowCount).SubItems.Add(txthsn.Text)
        PackingList.Items(intRowCount).SubItems.Add(txtsno.Text)

        ' Both totals grow by the same labelNoOfCarton value, which is 1 for every row filled from
        ' stock.
        totalpcs = totalpcs + labelNoOfCarton.Text
        totalCartons = totalCartons + labelNoOfCarton.Text
    End Function
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If PackingList.Items.Count = 0 Then
            MsgBox("No Data In The List To Save.", MsgBoxStyle.Critical, "No Data")
            Exit Sub
        End If
        If txtpakno.Text = "" Then
            MsgBox("Please Enter Packing No")
            Exit Sub
        End If
        ' The caption doubles as the mode: updateInvoice sets it back to "&Save" after a
        ' successful update.
        If Button4.Text = "&Save" Then
            saveInvoice()
        ElseIf Button4.Text = "Update" Then
            updateInvoice()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, writes new rows through updatePackingDetailData, then clears the
    ''' form, both lists and the totals. Rows written before an exception stay in the database,
    ''' because the writes are not grouped and the method exits on the first error.
    ''' </summary>
    Function updateInvoice() As Boolean

        If PackingList.Items.Count = 0 Then
            MsgBox("Packing List Empty", MsgBoxStyle.Exclamation, "Empty!")
            Exit Function
        End If
        If MsgBox("Are you want to Update data ?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
            Try
                updatePackingDetailData()
            Catch ex As Exception
                MsgBox("Error While Update Data of Packing Detail", MsgBoxStyle.Exclamation, "Error!")
                Exit Function
            End Try
            MsgBox("Successfully Updated", MsgBoxStyle.Information, "Updated")

            Pkdat.Visible = False
            Orddat.Visible = False
            clearData()

            Button4.Text = "&Save"
            PackingList.Items.Clear()
            stocks.Items.Clear()
            labTotalNoOfCartons.Text = 0
            labTotalPcs.Text = 0
        End If
    End Function
    Function updatePackingDetailData() As Boolean

        ' For every list row the whole packingdetail carpetno column is read again to test whether
        ' that carpet is already saved. Rows already present are skipped entirely, including their
        ' stock update.
        For i = 0 To PackingList.Items.Count - 1
            Dim query As String
            query = "select carpetno from packingdetail"
            Dim cat As New MySqlCommand(query, con)
            Dim read2 As MySqlDataReader
            read2 = cat.ExecuteReader()
            Dim boolIsExisting As Boolean
            boolIsExisting = False
            Do While read2.Read
                If PackingList.Items(i).SubItems(5).Text = read2.GetString(0) Then
                    boolIsExisting = True
                    Exit Do
                End If
            Loop
            ' The reader is closed before the insert because a MySqlConnection cannot run another
            ' command while a reader on it is open.
            read2.Close()
            If boolIsExisting = False Then
                query = "insert into packingdetail values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19)"
                ''  Packing
                Dim command As New MySqlCommand(query, con)
                ' Positional values: columns 0 to 13 of the row, then the packing number, row
                ' column 15, the order sheet, the packing date, then column 17 before column 16.
                ' Column 14 is not written.
                Dim values() As String = {PackingList.Items(i).Text, PackingList.Items(i).SubItems(1).Text, PackingList.Items(i).SubItems(2).Text, _
                        PackingList.Items(i).SubItems(3).Text, PackingList.Items(i).SubItems(4).Text, _
                        PackingList.Items(i).SubItems(5).Text, PackingList.Items(i).SubItems(6).Text, PackingList.Items(i).SubItems(7).Text, PackingList.Items(i).SubItems(8).Text, _
                        PackingList.Items(i).SubItems(9).Text, PackingList.Items(i).SubItems(10).Text, PackingList.Items(i).SubItems(11).Text, _
                        PackingList.Items(i).SubItems(12).Text, PackingList.Items(i).SubItems(13).Text, txtpakno.Text, PackingList.Items(i).SubItems(15).Text, cmbOrderSheetNo.Text, dtpPackingDate.Text, _
                        PackingList.Items(i).SubItems(17).Text, PackingList.Items(i).SubItems(16).Text}
                For p As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & p, values(p))
                Next
                command.ExecuteNonQuery()
                ' Stock is marked as used only when the without-stock option is off; the packing
                ' date text goes into the rejected column, matched by carpet number as baleno.
                If rbnWithoutStock.Checked = False Then
                    query = "update finishedstock set instock=0,rejected=@rejected where baleno=@baleno"
                    ''  remove stock
                    Dim cmf As New MySqlCommand(query, con)
                    cmf.Parameters.AddWithValue("@rejected", dtpPackingDate.Text)
                    cmf.Parameters.AddWithValue("@baleno", PackingList.Items(i).SubItems(5).Text)
                    cmf.ExecuteNonQuery()
                End If
            End If


        Next

    End Function
    ''' <summary>
    ''' Checks the invoice and order numbers, then warns if the packing number already exists in
    ''' packingdetail. After the checks its only effect is selecting the previous tab.
    ''' </summary>
    Function saveInvoice() As Boolean
        If txtInvoiceNo.Text = "" Then
            MsgBox("Please Enter Invice No")
            Exit Function
        End If
        If cmbOrderSheetNo.Text = "" Then
            MsgBox("Please Enter Order No")
            Exit Function
        End If

        Dim read As MySqlDataReader
        Dim cmd As New MySqlCommand()
        Try
            Dim str As String = "Select distinct(packinglistno) from packingdetail"
            cmd = New MySqlCommand(str, con)
            Dim result As DialogResult
            read = cmd.ExecuteReader
            Do While read.Read
                ' In Visual Basic, comparing a string with Nothing is also true for an empty
                ' string, so empty packing numbers are skipped. A NULL value makes GetString
                ' throw, which ends the scan in the handler below.
                If (Not (read.GetString(0) = Nothing)) Then
                    If (read.GetString(0) = txtpakno.Text) Then
                        ' MsgBoxResult.Yes, DialogResult.Yes and vbYes share the same underlying
                        ' value, so the cast and comparison hold.
                        result = CType(MsgBox("This Packing List No Already Exists.Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation"), DialogResult)
                        If result = vbYes Then
                            Exit Do
                        Else
                            read.Close()
                            Exit Function
                        End If
                    End If
                End If
            Loop
            read.Close()
        Catch ex As Exception
            ' Any database error ends the duplicate check without a message, and the method still
            ' moves to the previous tab.
            If read IsNot Nothing Then read.Close()
        End Try
        TabControl1.SelectTab(TabControl1.SelectedIndex - 1)
    End Function
    Function removeFinisheStockUpdate() As Boolean

    End Function
    ''' <summary>
    ''' Inserts the header row for the packing number. The length code uses the same mapping as
    ''' LoadInPackingList.
    ''' </summary>
    Function saveGeneralPackingData() As Boolean

        Dim pak_len_type As String
        '' packing General
        pak_len_type = ""
        If txtlen.Text = "Meter" Then
            pak_len_type = "M"
        ElseIf txtlen.Text = "Feet" Then
            pak_len_type = "F"
        ElseIf txtlen.Text = "Yard" Then
            pak_len_type = "Y"
        ElseIf txtlen.Text = "Inch" Then
            pak_len_type = "I"
        Else
            pak_len_type = "P"
        End If

        Try
            Dim query As String
            query = "insert into packinggeneral values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
            Dim command As New MySqlCommand(query, con)
            ' Positional insert, so this order must match the packinggeneral columns. Errors are
            ' passed on to the caller.
            Dim values() As String = {txtpakno.Text, txtInvoiceNo.Text, txtOrderNo.Text, dtpPackingDate.Text, dtpOrderDate.Text, pak_len_type, cmbFOB.Text, cmbEURO.Text, _
                    cmbcomp.Text, currat.Text}
            For p As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & p, values(p))
            Next
            command.ExecuteNonQuery()
        Catch ex As Exception
            ' Rethrowing with Throw keeps the original stack trace for the caller.
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Sets the form-level tablename: finishedstock when finished stock or the selected-order
    ''' option is chosen, rawstock otherwise.
    ''' </summary>
    Function tableSelection() As Boolean
        If rdFinishedStock.Checked = True Or rbnSelectedOrderNo.Checked Then
            tablename = "finishedstock"
        Else
            tablename = "rawstock"
        End If
    End Function
    ''' <summary>
    ''' Inserts every list row with the same positional layout as updatePackingDetailData. Unlike
    ''' that method, it does not check for existing carpet numbers, and it updates stock whatever
    ''' the without-stock option is.
    ''' </summary>
    Function savePackingDetailData() As Boolean

        ' Each insert and each stock update has its own handler. A failing insert is reported
        ' and that row's stock update is skipped.
        For i = 0 To PackingList.Items.Count - 1
            '' packing detail
            Try
                Dim query As String
                query = "insert into packingdetail values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19)"
                ''  Packing
                Dim command As New MySqlCommand(query, con)
                Dim values() As String = {PackingList.Items(i).Text, PackingList.Items(i).SubItems(1).Text, PackingList.Items(i).SubItems(2).Text, _
                        PackingList.Items(i).SubItems(3).Text, PackingList.Items(i).SubItems(4).Text, _
                        PackingList.Items(i).SubItems(5).Text, PackingList.Items(i).SubItems(6).Text, PackingList.Items(i).SubItems(7).Text, PackingList.Items(i).SubItems(8).Text, _
                        PackingList.Items(i).SubItems(9).Text, PackingList.Items(i).SubItems(10).Text, PackingList.Items(i).SubItems(11).Text, _
                        PackingList.Items(i).SubItems(12).Text, PackingList.Items(i).SubItems(13).Text, txtpakno.Text, PackingList.Items(i).SubItems(15).Text, cmbOrderSheetNo.Text, dtpPackingDate.Text, _
                        PackingList.Items(i).SubItems(17).Text, PackingList.Items(i).SubItems(16).Text}
                For p As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & p, values(p))
                Next
                command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error While Saving Packing Detail of Carpet No " & PackingList.Items(i).SubItems(5).Text & ": " & ex.Message, MsgBoxStyle.Exclamation, "Error!")
                Continue For
            End Try
            '' remove stock
            Try
                Dim query As String
                query = "update finishedstock set instock = 0,rejected=@rejected where baleno=@baleno"
                Dim cmf As New MySqlCommand(query, con)
                cmf.Parameters.AddWithValue("@rejected", dtpPackingDate.Text)
                cmf.Parameters.AddWithValue("@baleno", PackingList.Items(i).SubItems(5).Text)
                cmf.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Next

    End Function
    ''' <summary>
    ''' Inserts the shipping and party details of the packing number as 19 positional values, so the
    ''' array order must match the packinginfo columns.
    ''' </summary>
    Function savePackingInfoData() As Boolean
        '' packing info
        Try
            Dim query As String
            query = "insert into packinginfo values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18)"
            Dim command As New MySqlCommand(query, con)
            Dim values() As String = { _
                    txtpakno.Text, cmbBuyerCode.Text, txtExporter.Text, _
                    txtBuyerIfOther.Text, txtConsignee.Text, txtExporterRef.Text, _
                    txtNotifyAddress.Text, txtPreCarriageBy.Text, txtPlaceOfReceipt.Text, _
                    txtCountryOfOrgin.Text, txtCountryOfFinal.Text, txtvesselfilghtno.Text, _
                    txtportofloading.Text, txtportofdischarge.Text, _
                    txtfinaldestination.Text, txtTermOfPayment.Text, txtMarksNo.Text, _
                    txtKindsOfPackage.Text, txtDescriptionOfGoods.Text}
            For p As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & p, values(p))
            Next
            command.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Function
    Function removeGeneralPackingData() As Boolean

    End Function
    Function removePackingInfoData() As Boolean

    End Function
    ''' <summary>
    ''' On Enter, looks up the typed carpet number in the stocks list and fills quality, design,
    ''' colour, size, order number and length type from the matching row.
    ''' </summary>
    Private Sub txtCarpetNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim i As Integer
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Dim flgIsNotExist As Boolean
            flgIsNotExist = False
            ' When stocks is empty and the without-stock option is checked, the search loop below
            ' does not run and the flag stays False, so no not-found message appears.
            If stocks.Items.Count = 0 And rbnWithoutStock.Checked = False Then
                MsgBox("Stock List Empty", MsgBoxStyle.Exclamation, "Stock Empty!")
                Exit Sub
            End If
            If Onlysiz.Checked = True AndAlso stocks.Items.Count > 0 Then
                Panellable.Visible = True
                ' i is still 0 at this point, so the label panel always shows the first stock row,
                ' not the typed carpet.
                lblqlty.Text = stocks.Items(i).SubItems(1).Text
                lbldsg.Text = stocks.Items(i).SubItems(2).Text
                lblcolor.Text = stocks.Items(i).SubItems(3).Text
                lblsize.Text = stocks.Items(i).SubItems(4).Text
                labLengthType.Text = stocks.Items(i).SubItems(7).Text

            Else
                Panellable.Visible = False
            End If
            ' The flag is set True on every mismatch and reset on the match before Exit For, so it
            ' ends True only when no row matched.
            For i = 0 To stocks.Items.Count - 1
                If stocks.Items(i).SubItems(0).Text = txtcarpetno.Text Then
                    txtquality.Text = stocks.Items(i).SubItems(1).Text
                    txtdesign.Text = stocks.Items(i).SubItems(2).Text
                    txtcolor.Text = stocks.Items(i).SubItems(3).Text
                    txtsize.Text = stocks.Items(i).SubItems(4).Text
                    txtGrWt.Text = 0
                    txtWt.Text = 0
                    txtOrderNo.Text = stocks.Items(i).SubItems(6).Text
                    labelNoOfCarton.Text = 1
                    LabelQuantity.Text = 1
                    labLengthType.Text = stocks.Items(i).SubItems(7).Text
                    flgIsNotExist = False
                    Exit For
                Else
                    flgIsNotExist = True
                End If
            Next
            If flgIsNotExist = True Then
                MsgBox("Carpet Not found", MsgBoxStyle.Exclamation, "Stock NOT Found!")
                Exit Sub
            Else

            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so the bill number box is disabled and
    ''' cleared either way.
    ''' </summary>
    Private Sub rdFinishedStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdFinishedStock.CheckedChanged
        cmbbilno.Enabled = False
        Label56.Enabled = False

        cmbbilno.Text = ""
    End Sub
    ''' <summary>
    ''' Rebuilds txtcarpetno's autocomplete list from column 0 of every stock row, leaving it empty
    ''' when stocks is empty.
    ''' </summary>
    Function loadCarpetNoFromList() As Boolean
        txtcarpetno.Enabled = False
        txtcarpetno.AutoCompleteCustomSource.Clear()
        If stocks.Items.Count <> 0 Then
            For i = 0 To stocks.Items.Count - 1
                txtcarpetno.AutoCompleteCustomSource.Add(stocks.Items(i).Text)
            Next
        End If
        txtcarpetno.Enabled = True
    End Function
End Class
