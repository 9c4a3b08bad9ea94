' Fills the packing list form's combo boxes and autocomplete lists from MySQL tables when the form
' loads, proposes the next packing list and invoice numbers, and saves or recalls per-buyer
' shipping templates in the buyertemplates table. Every query runs on the shared connection con
' and drains its reader in a loop before closing it, because the connector allows only one open
' reader per connection and the next query would fail. ExecuteReader runs before each Try, so an
' error opening a reader reaches the caller, while errors during reading are swallowed silently.
Imports MySql.Data.MySqlClient
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Panel10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel10.Paint

    End Sub

    Private Sub finaldestination_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinaldestination.TextChanged

    End Sub


    ''' <summary>
    ''' Looks up the date stored for the typed order sheet number. If several rows match, the last
    ''' one read wins; if none match, the date picker keeps its current value. Assigning to the
    ''' picker's Text makes it parse the string as a date.
    ''' </summary>
    Private Sub cmbOrderSheetNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim commandstring = "select dat from ordersheet where osno=@osno"
        Dim reader7 As MySqlDataReader
        Dim command7 As MySqlCommand

        command7 = New MySqlCommand(commandstring, con)
        command7.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        reader7 = command7.ExecuteReader

        Try
            While reader7.Read
                dtpOrderDate.Text = reader7.GetString(0)
            End While

            reader7.Close()

        Catch ex As Exception

        Finally
            reader7.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Order matters here: loadpNo must run before the invoice number is built, because it writes
    ''' the packing list number into txtpakno. Mtrrd is set True on load and set back to False by
    ''' each close button below.
    ''' </summary>
    Private Sub frmPakingList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Mtrrd = True

        LabelQuantity.Text = 0
        labelNoOfCarton.Text = 0
        TextBox4.Text = 0

        loadbilNo()
        loadOrderSheetNo()
        loadBuyerCode()
        loadPackingListInInfo()
        loadPackingListAutoComplete()
        LoadInvoiceNo()
        Load_pckqlt_dsgn2()
        Panel14.Visible = False

        loadcNo()
        lodsno()
        ' Moves two tabs forward from the current selection, so from the first tab (index 0) it
        ' opens the third (index 2).
        TabControl1.SelectTab(TabControl1.SelectedIndex + 2)
        loadpNo()
        Try
            ' The + operator joins the three texts as strings, so "AB", "5" and "24" give "AB524".
            ' The empty Catch leaves the invoice number blank if this step throws.
            txtInvoiceNo.Text = txtcd.Text + txtpakno.Text + txtyer.Text
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds every stored invoice number as an autocomplete suggestion. The list is not cleared
    ''' first, so calling this again adds the same entries twice. The function never sets a return
    ''' value, so callers always get False.
    ''' </summary>
    Public Function LoadInvoiceNo() As Boolean

        Dim commandstring = "select invoiceno from packinggeneral"
        Dim reader6 As MySqlDataReader
        Dim command6 As MySqlCommand

        command6 = New MySqlCommand(commandstring, con)
        reader6 = command6.ExecuteReader

        Try
            While reader6.Read
                ' GetString throws on a NULL column. The exception ends the loop, so rows after
                ' that one are not added.
                txtInvoiceNo.AutoCompleteCustomSource.Add(reader6.GetString(0))
            End While

            reader6.Close()

        Catch ex As Exception

        Finally
            reader6.Close()

        End Try

    End Function


    Public Function loadPackingListAutoComplete() As Boolean

        Dim commandstring = "select packinglistno from packinggeneral"
        Dim reader3 As MySqlDataReader
        Dim command3 As MySqlCommand

        command3 = New MySqlCommand(commandstring, con)
        reader3 = command3.ExecuteReader

        Try
            While reader3.Read
                txtpakno.AutoCompleteCustomSource.Add(reader3.GetString(0))
            End While

            reader3.Close()

        Catch ex As Exception

        Finally
            reader3.Close()

        End Try

    End Function

    ''' <summary>
    ''' Suggestions come from packinginfo, not packinggeneral, so this combo lists packing lists
    ''' that have info rows. The values go into both its item list and its autocomplete list.
    ''' </summary>
    Public Function loadPackingListInInfo() As Boolean

        Dim commandstring = "select packinglistno from packinginfo"
        Dim reader2 As MySqlDataReader
        Dim command2 As MySqlCommand

        command2 = New MySqlCommand(commandstring, con)
        reader2 = command2.ExecuteReader

        Try
            While reader2.Read
                Me.cmbPackingInfo.Items.Add(reader2.GetString(0))
                cmbPackingInfo.AutoCompleteCustomSource.Add(reader2.GetString(0))
            End While

            reader2.Close()

        Catch ex As Exception

        Finally
            reader2.Close()

        End Try

    End Function

    ''' <summary>
    ''' Each distinct buyer code is added to two combo boxes: cmbBuyerCode, whose selection loads a
    ''' template, and byrcod.
    ''' </summary>
    Public Function loadBuyerCode() As Boolean

        Dim commandstring = "select distinct(bcode) from buyer"
        Dim reader5 As MySqlDataReader
        Dim command5 As MySqlCommand

        command5 = New MySqlCommand(commandstring, con)
        reader5 = command5.ExecuteReader

        Try
            While reader5.Read
                Me.cmbBuyerCode.Items.Add(reader5.GetString(0))
                byrcod.Items.Add(reader5.GetString(0))
                byrcod.AutoCompleteCustomSource.Add(reader5.GetString(0))
            End While

            reader5.Close()

        Catch ex As Exception

        Finally
            reader5.Close()

        End Try

    End Function

    Public Function loadOrderSheetNo() As Boolean
        ' Only cmbOrderSheetNo is cleared. cmbosno is filled in the same loop but keeps its
        ' earlier entries if this function is called again.
        Me.cmbOrderSheetNo.Items.Clear()
        Me.cmbOrderSheetNo.AutoCompleteCustomSource.Clear()


        Dim commandstring = "select distinct(osno) from ordersheet order by osno"
        Dim reader4 As MySqlDataReader
        Dim command4 As MySqlCommand

        command4 = New MySqlCommand(commandstring, con)
        reader4 = command4.ExecuteReader

        Try
            While reader4.Read
                Me.cmbOrderSheetNo.Items.Add(reader4.GetString(0))
                Me.cmbOrderSheetNo.AutoCompleteCustomSource.Add(reader4.GetString(0))
                Me.cmbosno.Items.Add(reader4.GetString(0))
                Me.cmbosno.AutoCompleteCustomSource.Add(reader4.GetString(0))
            End While

            reader4.Close()

        Catch ex As Exception

        Finally
            reader4.Close()

        End Try

    End Function

    ''' <summary>
    ''' Proposes the next packing list number as one more than the last value in the sorted list.
    ''' For stored values 1, 2, 3 the loop ends with idno 3 and txtpakno shows 4. With no rows, idno
    ''' stays 0 and txtpakno shows 1.
    ''' </summary>
    Public Function loadpNo() As Boolean
        Dim idno As Integer = 0

        Dim commandstring = "select distinct(PackingListNo) from packinggeneral order by PackingListNo"
        Dim reader4 As MySqlDataReader
        Dim command4 As MySqlCommand

        command4 = New MySqlCommand(commandstring, con)
        reader4 = command4.ExecuteReader

        Try
            While reader4.Read
                ' The string is converted to Integer here. A value that is not a number throws
                ' into the outer Catch, which leaves txtpakno unchanged.
                idno = reader4.GetString(0)
            End While
            reader4.Close()

            Try
                ' If idno is Integer.MaxValue, adding 1 raises an overflow exception, and the
                ' inner Catch falls back to 1.
                txtpakno.Text = idno + 1
            Catch ex As Exception
                txtpakno.Text = 1
            End Try


        Catch ex As Exception
        Finally
            reader4.Close()
        End Try

    End Function

    ''' <summary>
    ''' Both lists are cleared before they are refilled, so calling this again does not duplicate
    ''' bill numbers.
    ''' </summary>
    Public Function loadbilNo() As Boolean
        cmbbilno.Items.Clear()
        cmbbilno.AutoCompleteCustomSource.Clear()
        Dim commandstring = "select distinct(challan) from purchase order by challan"
        Dim reader3 As MySqlDataReader
        Dim command3 As MySqlCommand

        command3 = New MySqlCommand(commandstring, con)
        reader3 = command3.ExecuteReader

        Try
            While reader3.Read
                Me.cmbbilno.Items.Add(reader3.GetString(0))
                cmbbilno.AutoCompleteCustomSource.Add(reader3.GetString(0))
            End While

            reader3.Close()

        Catch ex As Exception

        Finally
            reader3.Close()

        End Try

    End Function

    ''' <summary>
    ''' GetValue returns the column as an object, so bale numbers of any column type can be added to
    ''' the items. The autocomplete list needs strings, so each value is converted when it is added.
    ''' </summary>
    Public Function loadcNo()
        cmbccno.Items.Clear()
        cmbccno.AutoCompleteCustomSource.Clear()
        Dim commandstring = "select distinct(baleno) from purchase order by baleno"
        Dim reader3 As MySqlDataReader
        Dim command3 As MySqlCommand

        command3 = New MySqlCommand(commandstring, con)
        reader3 = command3.ExecuteReader

        Try
            While reader3.Read
                Me.cmbccno.Items.Add(reader3.GetValue(0))
                cmbccno.AutoCompleteCustomSource.Add(reader3.GetValue(0))
            End While

            reader3.Close()

        Catch ex As Exception

        Finally
            reader3.Close()

        End Try

    End Function

    ''' <summary>
    ''' Finds the bill number (challan) for the bale number in cmbccno and puts it in cmbbilno. If
    ''' several bills share the bale, the last one read wins. If none do, str12 stays Nothing and
    ''' the combo's text becomes empty.
    ''' </summary>
    Public Function loadBaleBillNo()


        Dim commandstring = "select distinct(challan) from purchase where baleno = @baleno"
        Dim reader3 As MySqlDataReader
        Dim command3 As MySqlCommand

        command3 = New MySqlCommand(commandstring, con)
        command3.Parameters.AddWithValue("@baleno", cmbccno.Text)
        reader3 = command3.ExecuteReader
        Dim str12 As String
        Try
            While reader3.Read
                ' A NULL challan cannot be converted to String, so the exception ends the loop
                ' before cmbbilno is updated.
                str12 = reader3.GetValue(0)
            End While

            cmbbilno.Text = str12

            reader3.Close()

        Catch ex As Exception

        Finally
            reader3.Close()

        End Try

    End Function




    ''' <summary>
    ''' Mtrrd is reset before the form closes. Button3 below does the same.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Mtrrd = False
        FadeClose(Me)
    End Sub

    Private Sub btnSaveBuyerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBuyerInfo.Click




        ' Checks first whether a template already exists for this buyer code, because each code is
        ' saved only once. Existing templates are never overwritten here.
        Dim commandstring = "select buyercode from buyertemplates where buyercode=@buyercode"
        Dim reader As MySqlDataReader
        Dim command As MySqlCommand

        command = New MySqlCommand(commandstring, con)
        command.Parameters.AddWithValue("@buyercode", cmbBuyerCode.Text)
        reader = command.ExecuteReader
        Dim count As Boolean
        Try

            ' count stays True only when no existing row was read, so True means the code is still
            ' free to use.
            count = True

            While reader.Read
                count = False

            End While

            ' The reader must be closed before the insert runs on the same connection, or the
            ' insert fails.
            reader.Close()
            If count = True Then
                ' The values are inserted by position with no column list. Their order must
                ' therefore match the table's column order: buyer code first, then the fourteen
                ' shipping fields that lod_buyer_data reads back by index 1 to 14.
                commandstring = "insert into buyertemplates values(@buyercode,@exporter," & _
                "@buyerifother,@consignee," & _
                "@exporterref,@notifyaddress," & _
                "@precarriageby,@placeofreceipt," & _
                "@countryoforigin,@countryoffinal," & _
                "@vesselflightno,@portofloading,@portofdischarge" & _
                ",@finaldestination,@termofpayment)"

                command = New MySqlCommand(commandstring, con)
                command.Parameters.AddWithValue("@buyercode", cmbBuyerCode.Text)
                command.Parameters.AddWithValue("@exporter", txtExporter.Text)
                command.Parameters.AddWithValue("@buyerifother", txtBuyerIfOther.Text)
                command.Parameters.AddWithValue("@consignee", txtConsignee.Text)
                command.Parameters.AddWithValue("@exporterref", txtExporterRef.Text)
                command.Parameters.AddWithValue("@notifyaddress", txtNotifyAddress.Text)
                command.Parameters.AddWithValue("@precarriageby", txtPreCarriageBy.Text)
                command.Parameters.AddWithValue("@placeofreceipt", txtPlaceOfReceipt.Text)
                command.Parameters.AddWithValue("@countryoforigin", txtCountryOfOrgin.Text)
                command.Parameters.AddWithValue("@countryoffinal", txtCountryOfFinal.Text)
                command.Parameters.AddWithValue("@vesselflightno", txtvesselfilghtno.Text)
                command.Parameters.AddWithValue("@portofloading", txtportofloading.Text)
                command.Parameters.AddWithValue("@portofdischarge", txtportofdischarge.Text)
                command.Parameters.AddWithValue("@finaldestination", txtfinaldestination.Text)
                command.Parameters.AddWithValue("@termofpayment", txtTermOfPayment.Text)
                command.ExecuteNonQuery()
                MsgBox("Successfully Saved", MsgBoxStyle.Information, "Saved")

                clearData()


            Else
                MsgBox("Please choose other Buyer code", MsgBoxStyle.Exclamation, "Save Error!")
                ' Returning here still runs the Finally block. Closing the reader a second time
                ' there has no further effect.
                Return

            End If

        Catch ex As Exception
            ' Unlike the load functions, save errors are shown to the user, with the database
            ' message as text.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Save Error!")
        Finally
            reader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Also clears description of goods and kinds of package, which the template insert does not
    ''' store.
    ''' </summary>
    Public Function clearData() As Boolean

        cmbBuyerCode.Text = ""
        txtBuyerIfOther.Text = ""
        txtConsignee.Text = ""
        txtCountryOfFinal.Text = ""
        txtCountryOfOrgin.Text = ""
        txtDescriptionOfGoods.Text = ""
        txtExporter.Text = ""
        txtExporterRef.Text = ""
        txtKindsOfPackage.Text = ""
        txtNotifyAddress.Text = ""
        txtPlaceOfReceipt.Text = ""
        txtportofdischarge.Text = ""
        txtportofloading.Text = ""
        txtPreCarriageBy.Text = ""
        txtTermOfPayment.Text = ""
        txtvesselfilghtno.Text = ""
        txtfinaldestination.Text = ""

    End Function


    Private Sub cmbBuyerCode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBuyerCode.LostFocus

        ' Asks for a company whenever the buyer code box loses focus and the company box is empty,
        ' then moves focus to the company box.
        If cmbcomp.Text = "" Then
            MsgBox(" Please Select Company ", MsgBoxStyle.Information)
            cmbcomp.Focus()
        End If
    End Sub


    Private Sub cmbBuyerCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBuyerCode.SelectedIndexChanged

        lod_buyer_data()

    End Sub
    ''' <summary>
    ''' Fills the shipping fields from the saved template for the selected buyer code. Index 0 holds
    ''' the buyer code itself, so reading starts at 1. If no template exists, the fields keep
    ''' whatever they held before.
    ''' </summary>
    Public Function lod_buyer_data()

        Dim commandstring = "select * from buyertemplates where buyercode=@buyercode"
        Dim readerH As MySqlDataReader
        Dim commandH As MySqlCommand

        commandH = New MySqlCommand(commandstring, con)
        commandH.Parameters.AddWithValue("@buyercode", cmbBuyerCode.Text)
        readerH = commandH.ExecuteReader
        Try


            If readerH.HasRows Then


                While readerH.Read

                    ' A NULL column throws here and the Catch swallows it, so the fields after it
                    ' keep their old values.
                    txtExporter.Text = readerH.GetString(1)
                    txtBuyerIfOther.Text = readerH.GetString(2)
                    txtConsignee.Text = readerH.GetString(3)
                    txtExporterRef.Text = readerH.GetString(4)
                    txtNotifyAddress.Text = readerH.GetString(5)
                    txtPreCarriageBy.Text = readerH.GetString(6)
                    txtPlaceOfReceipt.Text = readerH.GetString(7)
                    txtCountryOfOrgin.Text = readerH.GetString(8)

                    txtCountryOfFinal.Text = readerH.GetString(9)
                    txtvesselfilghtno.Text = readerH.GetString(10)
                    txtportofloading.Text = readerH.GetString(11)
                    txtportofdischarge.Text = readerH.GetString(12)
                    txtfinaldestination.Text = readerH.GetString(13)
                    txtTermOfPayment.Text = readerH.GetString(14)
                End While
                readerH.Close()

            Else

            End If

        Catch ex As Exception

        Finally
            readerH.Close()

        End Try

    End Function



    ''' <summary>
    ''' Closes directly with Me.Close, unlike the other two close buttons, which call FadeClose.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Mtrrd = False
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Mtrrd = False
        FadeClose(Me)
    End Sub

    Private Sub btnNextGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextGen.Click

    End Sub

    ''' <summary>
    ''' Removes the packing list row at the position held in the form field index, then counts the
    ''' serial number box down by one.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If PackingList.Items.Count = 0 Then
            MsgBox("No Data found for Remove", MsgBoxStyle.Exclamation, "Data Not Found!")
            Return
        End If
        PackingList.Items.RemoveAt(index)
        Try
            ' If txtsno does not hold a number, the conversion throws and the serial number is
            ' left unchanged.
            Dim num1 As Integer = txtsno.Text
            txtsno.Text = num1 - 1
        Catch ex As Exception

        End Try
    End Sub

End Class
