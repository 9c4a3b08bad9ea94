' Builds printable bill listings from the MySQL tables and hands them to report viewers. The user
' picks a source with CheckBox1 (recieved or recieved_ret challans, priced through Find_rate) or
' with one of three radio buttons (purchasematerial, issuedmaterial, placematorder). load_name and
' load_matchno then refill the name and bill-number combo boxes for that source. Button2 runs
' load_data or load_matdata, and Enter in cmbbil runs load_matdata; these collect bill numbers by
' name, bill number or date range and turn the line items into purchaseBill_class rows with
' heading and total rows between them. The list is bound through BindingSource to ReportViewer3 or
' ReportViewer4, and nested lookups run on con1, con2 or con5 while a reader on con is still open.
Imports MySql.Data.MySqlClient
Public Class purchase_mat_bill

    ''' <summary>
    ''' The lists are first filled for whatever option is checked at load time, then the option
    ''' saved in sale_item is restored. Checking a radio button here raises its CheckedChanged
    ''' handler, which refills both combo boxes for the restored source.
    ''' </summary>
    Private Sub purchase_mat_bill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_matchno()
        load_name()
        ReportViewer1.RefreshReport()
        ReportViewer2.RefreshReport()
        ReportViewer3.RefreshReport()
        ' The codes match Button3: 20 selects RadioButton2, 22 RadioButton1 and 24 RadioButton3.
        ' Any other value leaves the checked option as it was.
        If sale_item = 20 Then
            RadioButton2.Checked = True

        ElseIf sale_item = 22 Then
            RadioButton1.Checked = True

        ElseIf sale_item = 24 Then
            RadioButton3.Checked = True

        End If
    End Sub
    Public Function load_matchno()
        ' Both the items and the autocomplete source are cleared first, so switching sources
        ' leaves no numbers from the previous table.
        cmbbil.Items.Clear()
        cmbbil.AutoCompleteCustomSource.Clear()
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim str As String
        If CheckBox1.Checked = True Then
            str = "select distinct(challan) from recieved order by challan asc "

        ElseIf RadioButton1.Checked = True Then
            str = "select distinct(chno) from purchasematerial order by chno asc "

        ElseIf RadioButton2.Checked = True Then
            str = "select distinct(challan) from issuedmaterial order by slipno asc "

        ElseIf RadioButton3.Checked = True Then
            str = "select distinct(slipno) from placematorder order by slipno asc "
        End If

        cmd = New MySqlCommand(str, con)
        rdr = cmd.ExecuteReader()
        ' The reader holds con, so it has to be closed before another command uses con. Finally
        ' closes it even when a row fails. The exception is swallowed, so the list keeps the rows
        ' read before the failure.
        Try
            While rdr.Read()
                cmbbil.Items.Add(rdr.GetString(0))

                cmbbil.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Refills cmbnm with distinct party keys for the current source: the name column for
    ''' purchasematerial and the id column for the other three tables. load_matdata compares
    ''' cmbnm.Text with the same column (name for RadioButton1, id otherwise), and load_data
    ''' compares it with id in recieved.
    ''' </summary>
    Public Function load_name()
        cmbnm.AutoCompleteCustomSource.Clear()
        cmbnm.Items.Clear()
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim str As String

        If CheckBox1.Checked = True Then
            str = "select distinct(id) from recieved order by id "

        ElseIf RadioButton1.Checked = True Then
            str = "select distinct(name) from purchasematerial order by name "

        ElseIf RadioButton2.Checked = True Then
            str = "select distinct(id) from issuedmaterial order by id "

        ElseIf RadioButton3.Checked = True Then
            str = "select distinct(id) from placematorder order by id "

        End If
        cmd = New MySqlCommand(str, con)
        rdr = cmd.ExecuteReader()
        ' As in load_matchno, the reader is closed in Finally so con is free for the next command.
        Try
            While rdr.Read()
                cmbnm.Items.Add(rdr.GetString(0))

                cmbnm.AutoCompleteCustomSource.Add(rdr.GetString(0))

            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the report list for the three radio-button sources and binds it to ReportViewer4. It
    ''' first collects the bill numbers to print. For each bill it then reads the line rows, adds a
    ''' heading row before every bill except the first, one row per line item and a total or summary
    ''' row. tqty, billAmount and billItems restart per bill, while qty, itemCount and grandTotal
    ''' run across the whole list and feed the final summary.
    ''' </summary>
    Public Function load_matdata()
        Dim bills As List(Of purchaseBill_class) = New List(Of purchaseBill_class)
        Dim billnos As New List(Of String)
        ' compname keeps the party key of the last line read. The address lookups for the total
        ' rows use it after the line reader has been closed.
        Dim slipstr, chstr, compname, inWords As String
        ' roundvalue is a String. It receives grandTotal and is compared with 0.5 through VB's
        ' implicit numeric conversion.
        Dim roundvalue As String
        Dim chcmd As MySqlCommand
        Dim chrdr As MySqlDataReader
        ' Filter choice: with both boxes empty every bill is listed, a name alone lists that
        ' party's bills, and a bill number, with or without a name, lists only that bill. The date
        ' column is read with each number for the range check below.
        If RadioButton1.Checked = True Then
            If cmbbil.Text = "" And cmbnm.Text = "" Then
                chstr = "select distinct(chno),dat from purchasematerial order by chno asc"
            ElseIf cmbnm.Text <> "" And cmbbil.Text = "" Then
                chstr = "select distinct(chno),dat from purchasematerial where name=@nm"

            Else
                chstr = "select distinct(chno),dat from purchasematerial where chno=@bil"
            End If
        ElseIf RadioButton2.Checked = True Then
            If cmbbil.Text = "" And cmbnm.Text = "" Then
                chstr = "select distinct(challan),dat from issuedmaterial order by challan asc"
            ElseIf cmbnm.Text <> "" And cmbbil.Text = "" Then
                chstr = "select distinct(challan),dat from issuedmaterial where id=@nm"
            Else
                chstr = "select distinct(challan),dat from issuedmaterial where challan=@bil"
            End If
        ElseIf RadioButton3.Checked = True Then
            If cmbbil.Text = "" And cmbnm.Text = "" Then
                chstr = "select distinct(slipno),odate from placematorder order by slipno asc"
            ElseIf cmbnm.Text <> "" And cmbbil.Text = "" Then
                chstr = "select distinct(slipno),odate from placematorder where id=@nm"
            Else
                chstr = "select distinct(slipno),odate from placematorder where slipno=@bil"

            End If
        End If
        ' con is closed and reopened so the queries below start on a freshly opened connection.
        ' Errors here are ignored; if the connection fails to open, ExecuteReader throws.
        Try
            con.Close()
            con.Open()
        Catch ex As Exception
        End Try

        ' Both parameters are bound whichever query was chosen, so each of the three query forms
        ' finds the one it refers to.
        chcmd = New MySqlCommand(chstr, con)
        chcmd.Parameters.AddWithValue("@nm", cmbnm.Text)
        chcmd.Parameters.AddWithValue("@bil", cmbbil.Text)
        chrdr = chcmd.ExecuteReader
        While chrdr.Read
            ' The date range applies only when no bill number was typed, so a typed number is
            ' listed whatever its date. CheckGreaterMonth is called with Datfrom and the row date,
            ' then with the row date and Datto, and the bill is kept only when both calls return
            ' True.
            If cmbbil.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, chrdr.GetValue(1)) = True And CheckGreaterMonth(chrdr.GetValue(1), Datto.Text) = True Then
                    billnos.Add(chrdr.GetString(0))
                End If
            Else
                billnos.Add(chrdr.GetString(0))
            End If
        End While
        ' This reader has to be closed here because every per-bill query below runs on con.
        chrdr.Close()
        ' grandTotal is an Integer, so every addition to it is rounded to a whole number. qty,
        ' billAmount and the tax sums stay Decimal.
        Dim grandTotal, billItems, itemCount As Integer
        Dim qty, billAmount As Decimal
        grandTotal = 0
        qty = 0
        Dim taxTotal, lineTax, billTax As Decimal
        itemCount = 0
        Dim tqty As Decimal
        taxTotal = 0
        lineTax = 0
        billTax = 0
        If RadioButton1.Checked = True Then
            ' Bills are handled in the order the first query returned them. Each pass adds that
            ' bill's rows to bills and then its total or summary row.
            For m = 0 To billnos.Count - 1
                tqty = 0
                billAmount = 0
                billItems = 0
                Dim headingDue As Boolean
                headingDue = False
                ' Every bill after the first gets a heading row before its first line item.
                ' headingDue is set back to False once that row is added, so the heading appears
                ' only once per bill.
                If m <> 0 Then
                    headingDue = True
                End If
                ' An exception anywhere in this block ends the bill's lines silently. Rows already
                ' added stay in bills, and the total row below is still built from the counters as
                ' they stand.
                Try
                    slipstr = "select * from purchasematerial where chno=@chno"
                    Dim slipcmd As MySqlCommand
                    Dim sliprdr As MySqlDataReader
                    slipcmd = New MySqlCommand(slipstr, con)
                    slipcmd.Parameters.AddWithValue("@chno", billnos(m))
                    sliprdr = slipcmd.ExecuteReader()
                    ' Columns are read by position: 0 date, 1 reference number, 2 party key, 4 and
                    ' 5 item text, 6 quantity, 7 rate, 11 GST percent.
                    While sliprdr.Read
                        Dim billob As New purchaseBill_class
                        compname = sliprdr.GetString(2)

                        ' The contractor lookup runs on con2 because sliprdr still holds con. Only
                        ' the first matching row is used. No match or an error leaves id and
                        ' amount unset, and con2 is closed either way so the next line can open it
                        ' again.
                        Try

                            con2.Open()
                            slipstr = "select nam,street from contractor where cid=@cid"
                            Dim cmd As MySqlCommand
                            Dim rdr As MySqlDataReader
                            cmd = New MySqlCommand(slipstr, con2)
                            cmd.Parameters.AddWithValue("@cid", compname)
                            rdr = cmd.ExecuteReader()

                            While rdr.Read
                                billob.id = " " + rdr.GetString(0)
                                billob.amount = "Add:" + rdr.GetString(1)
                                Exit While
                            End While


                            rdr.Close()

                            con2.Close()
                        Catch ex As Exception
                            con2.Close()
                        End Try

                        ' headingDue is True only at the first line of every bill after the first,
                        ' so the heading takes its date, reference and party from that first line.
                        ' The party key in Cno is replaced by the contractor name when a
                        ' contractor row is found.
                        If m <> 0 And headingDue = True Then
                            Dim billd As New purchaseBill_class

                            billd.Cno = " " + sliprdr.GetString(2)

                            billd.Qlty = "Ref.No:" + sliprdr.GetString(1)
                            billd.Design = "Bill No:" + billnos(m)
                            billd.Siz = "Date:" + sliprdr.GetString(0)
                            Try
                                con2.Open()
                                slipstr = "select nam,aliasname from contractor where cid=@cid"
                                Dim cmd As MySqlCommand
                                Dim rdr As MySqlDataReader
                                cmd = New MySqlCommand(slipstr, con2)
                                cmd.Parameters.AddWithValue("@cid", compname)
                                rdr = cmd.ExecuteReader()

                                While rdr.Read
                                    billd.Cno = " " + rdr.GetString(0)
                                    Exit While
                                End While


                                rdr.Close()

                                con2.Close()
                            Catch ex As Exception
                                con2.Close()
                            End Try
                            bills.Add(billd)
                            headingDue = False
                        End If

                        ' Every line row repeats the company header, with its parts joined by " ;
                        ' ", together with the first address line.
                        billob.Companynm = CompanyNam + " ; " + compgst + " ; " + compmail + " ; " + compmob
                        billob.Companyad = CompanyAddress1

                        billob.chno = "Ord No:" + billnos(m)
                        billob.BillNo = "Ord No:" + sliprdr.GetString(1)
                        billob.dat = "Date:" + sliprdr.GetString(0)
                        ' Cno joins columns 4 and 5 with the line's GST percent, for example
                        ' "Cloth    Blue    ( GST% 12 )".
                        billob.Cno = sliprdr.GetString(4) + "    " + sliprdr.GetString(5) + "    ( GST% " + sliprdr.GetString(11) + " )"
                        Dim lineQnty As Decimal = 0
                        Dim lineRate, tamt As Decimal
                        lineRate = 0


                        ' The column 6 text is converted to Decimal. Format then returns a
                        ' two-decimal string that is converted back, so the quantity is kept to
                        ' two places and shown with three: "12.3456" becomes 12.35 and then
                        ' "12.350".
                        lineQnty = sliprdr.GetString(6)

                        lineQnty = Format(lineQnty, "0.00")
                        billob.Qlty = Format(lineQnty, "0.000")

                        ' The rate is rounded to two places the same way before it is shown in
                        ' Design.
                        lineRate = sliprdr.GetString(7)
                        lineRate = Format(lineRate, "0.00")
                        billob.Design = lineRate
                        ' tamt multiplies the raw column strings, not the rounded lineQnty and
                        ' lineRate, so it can differ slightly from the shown quantity times the
                        ' shown rate. Example: quantity 10, rate 25.50 and GST 12 give tamt
                        ' 255.00, lineTax 30.60 and Siz "285.60".
                        tamt = sliprdr.GetString(6) * sliprdr.GetString(7)
                        lineTax = 0
                        lineTax = tamt * sliprdr.GetString(11) / 100
                        ' lineTax feeds two sums: taxTotal for the summary row and billTax for the
                        ' current bill's total step.
                        taxTotal = taxTotal + lineTax
                        billTax = billTax + lineTax
                        billob.Siz = Format(tamt + lineTax, "0.00")
                        billItems = billItems + 1
                        billAmount = billAmount + (tamt + lineTax)
                        ' grandTotal is an Integer, so each line's pre-tax amount is rounded as it
                        ' is added. The sum runs across every bill in the list. CInt rounds halves
                        ' to even, so 255.50 becomes 256 and 254.50 becomes 254.
                        grandTotal = CInt(grandTotal + Format(tamt, "0.00"))
                        ' qty adds up the rounded quantities of every bill, while tqty adds up
                        ' this bill's raw column 6 values for its own total row.
                        qty = qty + lineQnty
                        tqty = tqty + sliprdr.GetString(6)
                        billob.rate = Format((lineTax), "0.00")
                        itemCount = itemCount + 1
                        bills.Add(billob)

                    End While
                    sliprdr.Close()

                Catch slipex As Exception
                End Try
                ' With no bill number, every bill gets a total row with its own item count,
                ' quantity and amount. The whole-list figures are written into that row only for
                ' the last bill, or for the only one.
                If cmbbil.Text = "" Then
                    Dim billob As New purchaseBill_class
                    billob.Cno = "Total:        Items:" & billItems
                    billob.Qlty = "Qnt.:" + Format(tqty, "0.000")
                    billob.Siz = "Amt.:" + Format(billAmount, "0.00")
                    ' billTax is rounded to two places before it joins grandTotal, and
                    ' Convert.ToInt32 then rounds the sum to a whole number: 255 plus 30.60 gives
                    ' 286.
                    billTax = Format(billTax, "0.00")
                    ' billTax is reset just after, so grandTotal gains each bill's tax once.
                    ' taxTotal keeps growing across bills and becomes the tax figure on the last
                    ' summary row.
                    grandTotal = Convert.ToInt32(grandTotal + billTax)
                    billTax = 0
                    ' A single bill and the last of several bills fill the same summary fields.
                    ' The only difference is the label "Item:" against "Items:".
                    If billnos.Count = 1 Then
                        ' grandTotal is whole, so any total of 1 or more is spelled out through
                        ' TextNumber and CheckForLakhs, and a total of 0 or below prints "Zero".
                        roundvalue = grandTotal
                        If roundvalue >= 0.5 Then
                            inWords = CheckForLakhs(TextNumber(roundvalue))
                            billob.dat = inWords

                        Else
                            billob.dat = "Zero"
                        End If
                        billob.id = "Item: " & itemCount
                        billob.area = qty
                        billob.amount = Format(grandTotal, "0.00")
                        billob.rate = Format((taxTotal), "0.00")
                        ' Companynm is the total less the accumulated tax, for example 286 - 30.60
                        ' = "255.40", and Companyad repeats the tax.
                        billob.Companynm = Format(grandTotal - taxTotal, "0.00")
                        billob.Companyad = Format(taxTotal, "0.00")
                    Else

                        If m = billnos.Count - 1 Then
                            roundvalue = grandTotal
                            If roundvalue >= 0.5 Then
                                inWords = CheckForLakhs(TextNumber(roundvalue))
                                billob.dat = inWords

                            Else
                                billob.dat = "Zero"
                            End If
                            billob.id = "Items: " & itemCount
                            billob.area = qty
                            billob.amount = Format(grandTotal, "0.00")
                            billob.rate = Format((taxTotal), "0.00")

                            billob.Companynm = Format(grandTotal - taxTotal, "0.00")
                            billob.Companyad = Format(taxTotal, "0.00")
                        End If
                    End If
                    ' This lookup runs on con again, which is free because sliprdr was closed.
                    ' compname belongs to the bill's last line, or to an earlier bill when this
                    ' bill had no lines. A failed or empty lookup leaves BillNo unset.
                    Try
                        slipstr = "select street,aliasname from contractor where cid=@cid"
                        Dim cmd As MySqlCommand
                        Dim rdr As MySqlDataReader
                        cmd = New MySqlCommand(slipstr, con)
                        cmd.Parameters.AddWithValue("@cid", compname)
                        rdr = cmd.ExecuteReader()

                        While rdr.Read
                            billob.BillNo = rdr.GetString(0) + ";" + rdr.GetString(1)
                            Exit While
                        End While
                        rdr.Close()
                    Catch ex As Exception

                    End Try

                    ' The total row's chno carries the report title with the Datfrom and Datto
                    ' text as typed.
                    billob.chno = " Purchase Bill   " + Datfrom.Text + " To " + Datto.Text
                    bills.Add(billob)
                Else
                    ' With a bill number entered, the tax is added to grandTotal here, once,
                    ' instead of through the per-bill billTax step.
                    grandTotal = Convert.ToInt32(grandTotal + taxTotal)
                    ' This branch adds a summary row after each bill in billnos. With a typed
                    ' number, billnos holds only rows whose chno equals that number.
                    Dim billob As New purchaseBill_class
                    roundvalue = grandTotal
                    If roundvalue >= 0.5 Then
                        inWords = CheckForLakhs(TextNumber(roundvalue))
                        billob.dat = inWords

                    Else
                        billob.dat = "Zero"
                    End If
                    billob.id = "Items: " & itemCount
                    ' Here area is formatted to three places, unlike the unformatted qty used on
                    ' the range path.
                    billob.area = Format((qty), "0.000")
                    billob.amount = Format(grandTotal, "0.00")
                    billob.rate = Format((taxTotal), "0.00")
                    billob.Companynm = Format(grandTotal - taxTotal, "0.00")
                    billob.Companyad = Format(taxTotal, "0.00")
                    Try
                        slipstr = "select street,aliasname from contractor where cid=@cid"
                        Dim cmd As MySqlCommand
                        Dim rdr As MySqlDataReader
                        cmd = New MySqlCommand(slipstr, con)
                        cmd.Parameters.AddWithValue("@cid", compname)
                        rdr = cmd.ExecuteReader()

                        While rdr.Read
                            billob.BillNo = rdr.GetString(0) + ";" + rdr.GetString(1)
                            Exit While
                        End While
                        rdr.Close()
                    Catch ex As Exception

                    End Try

                    billob.chno = " Purchase Bill   " + Datfrom.Text + " To " + Datto.Text
                    bills.Add(billob)
                End If


            Next

            ' The list is bound only after every bill has been handled, so the viewer refreshes
            ' once with headings, lines and totals in list order.
            BindingSource.DataSource = bills
            ReportViewer4.RefreshReport()
        ElseIf RadioButton3.Checked = True Then

            ' Purchase orders follow the same per-bill pattern as purchases, reading placematorder
            ' by slip number.
            For m = 0 To billnos.Count - 1
                tqty = 0
                billAmount = 0
                billItems = 0
                Dim headingDue As Boolean
                Dim add As String
                headingDue = False
                If m <> 0 Then
                    headingDue = True
                End If
                Try
                    slipstr = "select * from placematorder where slipno=@slipno"
                    Dim slipcmd As MySqlCommand
                    Dim sliprdr As MySqlDataReader
                    slipcmd = New MySqlCommand(slipstr, con)
                    slipcmd.Parameters.AddWithValue("@slipno", billnos(m))
                    sliprdr = slipcmd.ExecuteReader()
                    While sliprdr.Read
                        Dim billob As New purchaseBill_class
                        ' Columns read here: 0 date, 1 reference, 2 party key, 4 to 6 item text, 7
                        ' quantity, 8 a second date-line part, 13 rate.
                        compname = sliprdr.GetString(2)
                        ' Column 15 (remarks1) holds the state / address part the order was saved
                        ' with; GetString throws when it is null, so it falls back to "".
                        Try
                            add = sliprdr.GetString(15)
                        Catch ex As Exception
                            add = ""
                        End Try

                        ' This contractor lookup adds the pin code to the address. Only the first
                        ' row counts, and a failure leaves id and amount unset.
                        Try
                            con2.Open()
                            slipstr = "select nam,street,pin from contractor where cid=@cid"
                            Dim cmd As MySqlCommand
                            Dim rdr As MySqlDataReader
                            cmd = New MySqlCommand(slipstr, con2)
                            cmd.Parameters.AddWithValue("@cid", compname)
                            rdr = cmd.ExecuteReader()

                            While rdr.Read
                                billob.id = " " + rdr.GetString(0)
                                billob.amount = " " + rdr.GetString(1) + " Pin - " + rdr.GetString(2)
                                Exit While
                            End While


                            rdr.Close()

                            con2.Close()
                        Catch ex As Exception
                            con2.Close()
                        End Try

                        ' The order heading has no Qlty entry, unlike the purchase heading.
                        If m <> 0 And headingDue = True Then
                            Dim billd As New purchaseBill_class

                            billd.Cno = " " + sliprdr.GetString(2)
                            billd.Design = "Order.No:" + billnos(m)
                            billd.Siz = "Date:" + sliprdr.GetString(0)
                            Try
                                con2.Open()
                                slipstr = "select nam,aliasname,pin from contractor where cid=@cid"
                                Dim cmd As MySqlCommand
                                Dim rdr As MySqlDataReader
                                cmd = New MySqlCommand(slipstr, con2)
                                cmd.Parameters.AddWithValue("@cid", compname)
                                rdr = cmd.ExecuteReader()

                                While rdr.Read
                                    billd.Cno = " " + rdr.GetString(0)
                                    Exit While
                                End While


                                rdr.Close()

                                con2.Close()
                            Catch ex As Exception
                                con2.Close()
                            End Try
                            bills.Add(billd)
                            headingDue = False
                        End If

                        billob.Companynm = CompanyNam + " ; " + compgst + " ; " + compmail + " ; " + compmob
                        billob.Companyad = CompanyAddress1

                        billob.chno = "Order No:" + billnos(m)
                        billob.BillNo = "Order No:" + sliprdr.GetString(1)
                        ' dat joins column 0, column 8 and the remarks text with " ; ", leaving an
                        ' empty last part when column 15 was null.
                        billob.dat = sliprdr.GetString(0) + " ; " + sliprdr.GetString(8) + " ; " + add
                        billob.Cno = sliprdr.GetString(4) + "    " + sliprdr.GetString(5) + "  " + sliprdr.GetString(6)
                        Dim lineQnty As Decimal = 0
                        Dim lineRate, tamt As Decimal
                        lineRate = 0

                        lineQnty = sliprdr.GetString(7)

                        ' Order quantities are rounded to three places, not two as on the purchase
                        ' path.
                        lineQnty = Format(lineQnty, "0.000")
                        billob.Qlty = Format(lineQnty, "0.000")

                        lineRate = sliprdr.GetString(13)
                        lineRate = Format(lineRate, "0.00")
                        billob.Design = lineRate
                        ' The order line amount is column 7 (quantity) times column 13 (rate), and
                        ' column 7 is also summed as quantity.
                        tamt = sliprdr.GetString(7) * sliprdr.GetString(13)
                        ' Purchase orders carry no tax. lineTax stays zero, so taxTotal is zero and
                        ' the totals below show grandTotal with no tax deduction.
                        lineTax = 0
                        taxTotal = taxTotal + lineTax
                        billTax = billTax + lineTax
                        billob.Siz = Format(tamt, "0.00")
                        billItems = billItems + 1
                        billAmount = billAmount + (tamt + lineTax)
                        grandTotal = CInt(grandTotal + Format(tamt + lineTax, "0.00"))
                        qty = qty + lineQnty
                        tqty = tqty + sliprdr.GetString(7)
                        billob.rate = Format((lineTax), "0.00")
                        itemCount = itemCount + 1
                        bills.Add(billob)

                    End While
                    sliprdr.Close()

                Catch slipex As Exception
                End Try
                If cmbbil.Text = "" Then
                    Dim billob As New purchaseBill_class
                    billob.Cno = "Total:        Items:" & billItems
                    billob.Qlty = "Qnt.:" + Format(tqty, "0.000")
                    billob.Siz = "Amt.:" + Format(billAmount, "0.00")
                    ' billTax is rounded and cleared but never added here, so grandTotal gets no
                    ' tax step at the bill total.
                    billTax = Format(billTax, "0.00")
                    billTax = 0
                    If billnos.Count = 1 Then
                        roundvalue = grandTotal
                        If roundvalue >= 0.5 Then
                            inWords = CheckForLakhs(TextNumber(roundvalue))
                            billob.dat = inWords

                        Else
                            billob.dat = "Zero"
                        End If
                        billob.id = "Item: " & itemCount
                        billob.area = qty
                        billob.amount = Format(grandTotal, "0.00")
                        billob.rate = Format((taxTotal), "0.00")
                        ' Companynm shows grandTotal unchanged, because there is no tax to
                        ' subtract.
                        billob.Companynm = Format(grandTotal, "0.00")
                        billob.Companyad = Format(taxTotal, "0.00")
                    Else

                        If m = billnos.Count - 1 Then
                            roundvalue = grandTotal
                            If roundvalue >= 0.5 Then
                                inWords = CheckForLakhs(TextNumber(roundvalue))
                                billob.dat = inWords

                            Else
                                billob.dat = "Zero"
                            End If
                            billob.id = "Items: " & itemCount
                            billob.area = qty
                            billob.amount = Format(grandTotal, "0.00")
                            billob.rate = Format((taxTotal), "0.00")

                            billob.Companynm = Format(grandTotal, "0.00")
                            billob.Companyad = Format(taxTotal, "0.00")
                        End If
                    End If
                    Try
                        ' The order address reads "Address: ", then the street, country and "Pin-
                        ' " with the pin, then the alias after " ; ".
                        slipstr = "select street,aliasname,pin,country from contractor where cid=@cid"
                        Dim cmd As MySqlCommand
                        Dim rdr As MySqlDataReader
                        cmd = New MySqlCommand(slipstr, con)
                        cmd.Parameters.AddWithValue("@cid", compname)
                        rdr = cmd.ExecuteReader()

                        While rdr.Read
                            billob.BillNo = "Address: " + rdr.GetString(0) + " , " + rdr.GetString(3) + "Pin- " + rdr.GetString(2) + " ; " + rdr.GetString(1)
                            Exit While
                        End While
                        rdr.Close()
                    Catch ex As Exception

                    End Try

                    billob.chno = " Purchase Order   " + Datfrom.Text + " To " + Datto.Text
                    bills.Add(billob)
                Else
                    ' With a bill number there is no per-bill total row, only this summary, and
                    ' grandTotal gets no tax adjustment.
                    Dim billob As New purchaseBill_class
                    roundvalue = grandTotal
                    If roundvalue >= 0.5 Then
                        inWords = CheckForLakhs(TextNumber(roundvalue))
                        billob.dat = inWords

                    Else
                        billob.dat = "Zero"
                    End If
                    billob.id = "Items: " & itemCount
                    billob.area = Format((qty), "0.000")
                    billob.amount = Format(grandTotal, "0.00")
                    billob.rate = Format((taxTotal), "0.00")
                    billob.Companynm = Format(grandTotal, "0.00")
                    billob.Companyad = Format(taxTotal, "0.00")
                    Try
                        slipstr = "select street, aliasname, pin, country from contractor where cid=@cid"
                        Dim cmd As MySqlCommand
                        Dim rdr As MySqlDataReader
                        cmd = New MySqlCommand(slipstr, con)
                        cmd.Parameters.AddWithValue("@cid", compname)
                        rdr = cmd.ExecuteReader()

                        While rdr.Read
                            ' This is the same address text as on the range path, but without the
                            ' "Address: " prefix.
                            billob.BillNo = rdr.GetString(0) + " , " + rdr.GetString(3) + " Pin- " + rdr.GetString(2) + " ; " + rdr.GetString(1)
                            Exit While
                        End While
                        rdr.Close()
                    Catch ex As Exception

                    End Try

                    billob.chno = " Purchase Order   " + Datfrom.Text + " To " + Datto.Text
                    bills.Add(billob)
                End If


            Next

            ' As on the purchase path, binding happens once after all bills have been handled.
            BindingSource.DataSource = bills
            ReportViewer4.RefreshReport()

        ElseIf RadioButton2.Checked = True Then

            ' Sale bills read issuedmaterial by challan. On this path the party key is column 0,
            ' the date is column 4 and the order number is column 2.
            For m = 0 To billnos.Count - 1
                tqty = 0
                billAmount = 0
                billItems = 0
                Dim headingDue As Boolean
                headingDue = False
                If m <> 0 Then
                    headingDue = True
                End If
                ' Unlike the purchase and order paths, taxTotal restarts for every sale bill, so
                ' each bill's own tax is added to grandTotal exactly once in the total step.
                taxTotal = 0
                Try
                    slipstr = "select * from issuedmaterial where challan=@challan"
                    Dim slipcmd As MySqlCommand
                    Dim sliprdr As MySqlDataReader
                    slipcmd = New MySqlCommand(slipstr, con)
                    slipcmd.Parameters.AddWithValue("@challan", billnos(m))
                    sliprdr = slipcmd.ExecuteReader()
                    While sliprdr.Read
                        compname = sliprdr.GetString(0)
                        ' The heading's con2.Open runs outside its own Try. If opening fails, the
                        ' outer Catch ends this bill without its lines.
                        If m <> 0 And headingDue = True Then
                            Dim billx As New purchaseBill_class

                            billx.Cno = "Name:" + sliprdr.GetString(0)

                            billx.Qlty = "Order No:" + sliprdr.GetString(2)
                            billx.Design = "INVOICE No: " + billnos(m)
                            billx.Siz = "Date:" + sliprdr.GetString(4)
                            con2.Open()
                            Dim contractorSql As Object
                            contractorSql = "select nam,street from contractor where cid=@cid"
                            Dim cmd4 As MySqlCommand = New MySqlCommand(contractorSql, con2)
                            cmd4.Parameters.AddWithValue("@cid", compname)
                            Dim rdr4 As MySqlDataReader = cmd4.ExecuteReader()


                            Try
                                Do While rdr4.Read()
                                    billx.Cno = "Name:" + rdr4.GetString(0)
                                    billx.amount = "Add:" + rdr4.GetString(1)
                                    Exit Do
                                Loop

                                con2.Close()
                                rdr4.Close()
                            Catch ex As Exception
                                con2.Close()
                                rdr4.Close()
                            End Try
                            bills.Add(billx)

                            headingDue = False
                        End If
                        ' Every line row runs its own contractor lookup for id and amount, so a
                        ' bill with n lines runs n of these queries, plus one more when a heading
                        ' is built.
                        Dim billd As New purchaseBill_class

                        con2.Open()

                        slipstr = "select nam,street from contractor where cid=@cid"
                        Dim cmd3 As MySqlCommand
                        Dim rdr3 As MySqlDataReader
                        cmd3 = New MySqlCommand(slipstr, con2)
                        cmd3.Parameters.AddWithValue("@cid", compname)
                        rdr3 = cmd3.ExecuteReader()
                        Try
                            While rdr3.Read
                                billd.id = "Name:" + rdr3.GetString(0)
                                billd.amount = "Add:" + rdr3.GetString(1)
                                Exit While
                            End While


                            con2.Close()

                            rdr3.Close()
                        Catch ex As Exception
                            con2.Close()
                            rdr3.Close()
                        End Try

                        billd.Companynm = CompanyNam + " ; " + compgst + " ; " + compmail + " ; " + compmob
                        billd.Companyad = CompanyAddress1

                        billd.chno = "INVOICE No: " + billnos(m)
                        billd.dat = "Date:" + sliprdr.GetString(4)
                        ' Cno joins columns 5, 6 and 8. The quantity is column 7 and the rate is
                        ' column 9.
                        billd.Cno = sliprdr.GetString(5) + "        " + sliprdr.GetString(6) + "    " + sliprdr.GetString(8)
                        Dim lineQnty As Decimal = 0
                        Dim lineRate, tamt As Decimal
                        lineRate = 0
                        lineQnty = sliprdr.GetString(7)
                        lineQnty = Format(lineQnty, "0.000")
                        billd.Qlty = Format(lineQnty, "0.000")
                        lineRate = sliprdr.GetString(9)
                        lineRate = Format(lineRate, "0.00")
                        billd.Design = lineRate
                        ' Example: quantity 4 and rate 150 give tamt 600.00. That is the line
                        ' amount, and rounded, it is what grandTotal gains.
                        tamt = sliprdr.GetString(9) * sliprdr.GetString(7)
                        ' issuedmaterial keeps no GST rate, so an issue line carries no tax.
                        lineTax = 0
                        taxTotal = taxTotal + lineTax
                        billd.Siz = Format(tamt + lineTax, "0.00")
                        billItems = billItems + 1
                        billAmount = billAmount + (tamt + lineTax)
                        grandTotal = CInt(grandTotal + Format(tamt, "0.00"))
                        qty = qty + lineQnty
                        tqty = tqty + sliprdr.GetString(7)
                        billd.rate = Format((lineTax), "0.00")
                        itemCount = itemCount + 1
                        bills.Add(billd)
                    End While
                    sliprdr.Close()


                Catch slipex As Exception
                End Try
                ' The sale total row is built like the purchase one, but it adds the bill's
                ' taxTotal instead of a separate billTax.
                If cmbbil.Text = "" Then
                    Dim billd As New purchaseBill_class
                    billd.Cno = "Total:        Items:" & billItems
                    billd.Qlty = "Qnt.:" + Format(tqty, "0.000")
                    billd.Siz = "Amt.:" + Format(billAmount, "0.00")

                    ' grandTotal already holds rounded pre-tax amounts. Adding this bill's tax and
                    ' converting with CInt keeps the running total a whole number.
                    grandTotal = CInt(grandTotal + taxTotal)


                    If billnos.Count = 1 Then
                        roundvalue = grandTotal
                        If roundvalue >= 0.5 Then
                            inWords = CheckForLakhs(TextNumber(roundvalue))
                            billd.dat = inWords

                        Else
                            billd.dat = "Zero"
                        End If
                        billd.id = "Item: " & itemCount
                        billd.area = qty
                        billd.amount = Format(grandTotal, "0.00")
                        billd.rate = Format((taxTotal), "0.00")
                        ' lineTax is always zero on this path, so Companynm equals the total and
                        ' Companyad shows "0.00".
                        billd.Companynm = Format(grandTotal - taxTotal, "0.00")
                        billd.Companyad = Format(taxTotal, "0.00")
                    Else

                        If m = billnos.Count - 1 Then
                            roundvalue = grandTotal
                            If roundvalue >= 0.5 Then
                                inWords = CheckForLakhs(TextNumber(roundvalue))
                                billd.dat = inWords

                            Else
                                billd.dat = "Zero"
                            End If
                            billd.id = "Items: " & itemCount
                            billd.area = qty
                            billd.amount = Format(grandTotal, "0.00")
                            billd.rate = Format((taxTotal), "0.00")
                            billd.Companynm = Format(grandTotal - taxTotal, "0.00")
                            billd.Companyad = Format(taxTotal, "0.00")
                        End If
                    End If
                    ' The sale address is only the street, prefixed with "Address: ".
                    Try
                        slipstr = "select street,aliasname from contractor where cid=@cid"
                        Dim cmd2 As MySqlCommand
                        Dim rdr2 As MySqlDataReader
                        cmd2 = New MySqlCommand(slipstr, con)
                        cmd2.Parameters.AddWithValue("@cid", compname)
                        rdr2 = cmd2.ExecuteReader()


                        While rdr2.Read
                            billd.BillNo = "Address: " + rdr2.GetString(0)
                            Exit While
                        End While
                        rdr2.Close()
                    Catch ex As Exception

                    End Try
                    ' Range listings are titled "Sale Bill" and single-number listings "SALE
                    ' INVOICE".
                    billd.chno = " Sale Bill  " + Datfrom.Text + " To " + Datto.Text
                    bills.Add(billd)
                Else

                    grandTotal = CInt(grandTotal + taxTotal)
                    Dim billd As New purchaseBill_class
                    roundvalue = grandTotal
                    If roundvalue >= 0.5 Then
                        inWords = CheckForLakhs(TextNumber(roundvalue))
                        billd.dat = inWords

                    Else
                        billd.dat = "Zero"
                    End If
                    billd.id = "Items: " & itemCount
                    ' As on the other bill-number paths, area is shown with three decimals.
                    billd.area = Format((qty), "0.000")
                    billd.amount = Format(grandTotal, "0.00")
                    ' On this path rate receives taxTotal unformatted and Companyad is not filled.
                    billd.rate = taxTotal
                    billd.Companynm = Format(grandTotal - taxTotal, "0.00")
                    Try
                        slipstr = "select street,aliasname from contractor where cid=@cid"
                        Dim cmd2 As MySqlCommand
                        Dim rdr2 As MySqlDataReader
                        cmd2 = New MySqlCommand(slipstr, con)
                        cmd2.Parameters.AddWithValue("@cid", compname)
                        rdr2 = cmd2.ExecuteReader()


                        While rdr2.Read
                            billd.BillNo = "Address: " + rdr2.GetString(0)
                            Exit While
                        End While
                        rdr2.Close()
                    Catch ex As Exception

                    End Try

                    billd.chno = " SALE INVOICE   " + Datfrom.Text + " To " + Datto.Text
                    bills.Add(billd)
                End If


            Next

            ' The sale list goes to the same ReportViewer4 as purchases and orders.
            BindingSource.DataSource = bills
            ReportViewer4.RefreshReport()

        End If

    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button2 is the show action: with CheckBox1 checked it builds the weaving listing through
    ''' load_data, otherwise load_matdata handles the checked radio button.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If CheckBox1.Checked = True Then
            load_data()
        Else
            load_matdata()
        End If
    End Sub
    ''' <summary>
    ''' Builds the weaving challan listing from recieved, or from recieved_ret when CheckBox3 is
    ''' checked, and binds it to ReportViewer3. There are no per-bill total rows: bills are
    ''' separated only by heading rows, and one summary row at the end carries the grand total, the
    ''' penalties and the amount in words. Each line's rate comes from Find_rate and its area from
    ''' calculateArea through cAREA.
    ''' </summary>
    Public Function load_data()

        Dim bills As List(Of purchaseBill_class) = New List(Of purchaseBill_class)
        Dim billnos As New List(Of String)
        Dim grandTotal, billItems As Integer
        Dim totalWeight, rowAmount As Decimal
        grandTotal = 0
        totalWeight = 0
        billItems = 0
        Dim adw, totalArea, amount, penaltyTotal As Decimal
        Dim comp, inWords, netAmount, chstr, slipstr, chs As String

        Dim area As Decimal
        Dim unit As String
        totalArea = 0
        area = 0
        penaltyTotal = 0

        ' The three filter cases match load_matdata, and CheckBox3 picks the table in each case.
        If cmbbil.Text = "" And cmbnm.Text = "" Then
            If CheckBox3.Checked = False Then
                chstr = "select distinct(challan),recdate from recieved order by challan asc"
            Else
                chstr = "select distinct(challan),recdate from recieved_ret order by challan asc"
            End If
        ElseIf cmbnm.Text <> "" And cmbbil.Text = "" Then
            If CheckBox3.Checked = False Then
                chstr = "select distinct(challan),recdate from recieved where id=@nm"
            Else
                chstr = "select distinct(challan),recdate from recieved_ret where id=@nm"
            End If
        Else
            If CheckBox3.Checked = False Then
                ' The bill-number query returns no date column. None is needed, because the date
                ' check runs only when cmbbil is empty.
                chstr = "select distinct(challan) from recieved where challan=@bil"
            Else
                chstr = "select distinct(challan) from recieved_ret where challan=@bil"
            End If

        End If


        ' Unlike load_matdata, this uses con as it is, without reopening it first.
        Dim chcmd As MySqlCommand = New MySqlCommand(chstr, con)
        chcmd.Parameters.AddWithValue("@nm", cmbnm.Text)
        chcmd.Parameters.AddWithValue("@bil", cmbbil.Text)
        Dim chrdr As MySqlDataReader = chcmd.ExecuteReader

        While chrdr.Read
            If cmbbil.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, chrdr.GetValue(1)) = True And CheckGreaterMonth(chrdr.GetValue(1), Datto.Text) = True Then
                    billnos.Add(chrdr.GetString(0))
                End If
            Else
                billnos.Add(chrdr.GetString(0))
            End If
        End While
        chrdr.Close()
        ' design is declared outside the loop, so a row whose sheetdetails lookup finds nothing
        ' keeps the design of the row before it.
        Dim design As String

        For m = 0 To billnos.Count - 1
            adw = 0
            amount = 0
            billItems = 0
            Dim headingDue As Boolean
            headingDue = False
            If m <> 0 Then
                headingDue = True
            End If

            ' An exception in a bill's rows ends that bill silently. Rows already added are kept
            ' and the loop moves on to the next bill.
            Try
                If CheckBox3.Checked = False Then
                    slipstr = "select * from recieved where challan=@challan"
                Else
                    slipstr = "select * from recieved_ret where challan=@challan"
                End If

                Dim slipcmd1 As MySqlCommand
                Dim sliprdr1 As MySqlDataReader
                slipcmd1 = New MySqlCommand(slipstr, con)
                slipcmd1.Parameters.AddWithValue("@challan", billnos(m))
                sliprdr1 = slipcmd1.ExecuteReader()
                ' Columns read from the challan table: 0 supplier, 1 osno, 2 purchase bill number,
                ' 3 Cno text, 4 tno, 7 pieces, 8 penalty, 10 weight, 11 size, 12 date, 13 unit
                ' code.
                While sliprdr1.Read


                    If m <> 0 And headingDue = True Then
                        Dim billc As New purchaseBill_class

                        billc.Cno = "Suppliers:" + sliprdr1.GetString(0)
                        billc.Qlty = "P.Bill No:" + sliprdr1.GetString(2)
                        billc.Design = "Bill No:" + billnos(m)
                        billc.Siz = "Date:" + sliprdr1.GetString(12)

                        bills.Add(billc)
                        headingDue = False
                    End If
                    Dim bill1 As New purchaseBill_class

                    bill1.Companynm = CompanyNam
                    bill1.Companyad = CompanyAddress1
                    bill1.chno = "Bill No:" + billnos(m)
                    bill1.BillNo = "P.Bill No:" + sliprdr1.GetString(2)


                    bill1.id = "Suppliers:" + sliprdr1.GetString(0)
                    comp = sliprdr1.GetString(0)
                    bill1.dat = "Date:" + sliprdr1.GetString(12)
                    bill1.Cno = sliprdr1.GetString(3)
                    Dim wt1 As Decimal = 0
                    Dim rate As Decimal = 0

                    ' A null or non-numeric weight leaves wt1 at 0. The weight is then rounded to
                    ' three places.
                    Try
                        wt1 = sliprdr1.GetString(10)
                    Catch ex As Exception
                    End Try

                    wt1 = Format(wt1, "0.000")

                    bill1.Weight = wt1
                    ' Quality and design come from the first sheetdetails row with this row's tno
                    ' and osno, read on con1 while sliprdr1 holds con. If no row matches, Qlty
                    ' stays Nothing, which VB treats as equal to "", so Find_rate returns 0.
                    Try
                        con1.Open()
                        chs = "select * from sheetdetails where tno=@tno and osno=@osno"
                        Dim cmd11 As MySqlCommand = New MySqlCommand(chs, con1)
                        cmd11.Parameters.AddWithValue("@tno", sliprdr1.GetString(4))
                        cmd11.Parameters.AddWithValue("@osno", sliprdr1.GetString(1))
                        Dim rdr11 As MySqlDataReader = cmd11.ExecuteReader
                        While rdr11.Read

                            bill1.Qlty = rdr11.GetString(14)
                            bill1.Design = rdr11.GetString(2) + " " + rdr11.GetString(4)
                            design = rdr11.GetString(2)
                            Exit While

                        End While
                        rdr11.Close()
                        con1.Close()
                    Catch ex As Exception

                    End Try

                    bill1.Siz = sliprdr1.GetString(11)
                    unit = sliprdr1.GetString(13)
                    ' The unit code picks the unit name passed to calculateArea: M, F, Y and P map
                    ' to Meter, Feet, Yard and Peice, and any other code falls to Inch.
                    If unit = "M" Then
                        calculateArea(bill1.Siz, "Meter")
                    ElseIf unit = "F" Then
                        calculateArea(bill1.Siz, "Feet")
                    ElseIf unit = "Y" Then
                        calculateArea(bill1.Siz, "Yard")
                    ElseIf unit = "P" Then
                        calculateArea(bill1.Siz, "Peice")
                    Else
                        calculateArea(bill1.Siz, "Inch")
                    End If

                    ' The row area is cAREA, as calculateArea left it, times the piece count: 2.5
                    ' per piece and 4 pieces give 10.
                    bill1.Pcs = sliprdr1.GetString(7)
                    bill1.area = cAREA * bill1.Pcs
                    area = cAREA * bill1.Pcs
                    ' Any exception from Find_rate leaves rate at 0, and the rate is then rounded
                    ' to two places.
                    Try
                        rate = Find_rate(sliprdr1.GetString(0), sliprdr1.GetString(1), bill1.Qlty, design)
                    Catch ex As Exception
                    End Try
                    rate = Format(rate, "0.00")
                    bill1.rate = rate
                    ' The row amount is area times rate, for example 10 × 12.00 = 120.00. It is
                    ' rounded to whole units when it joins grandTotal.
                    rowAmount = bill1.area * bill1.rate

                    ' With CheckBox2 the amount column shows weight per area, for example 25.000 /
                    ' 10 = "2.50", and Companyad gets ";Wt.Qlty" or ";Amount" appended to mark
                    ' which value the column holds. An area of 0 makes the division throw, which
                    ' ends the bill through the outer Catch.
                    If CheckBox2.Checked = True Then
                        bill1.amount = Format(wt1 / area, "0.00")
                        bill1.Companyad = CompanyAddress1 + ";Wt.Qlty"
                    Else
                        bill1.amount = rowAmount
                        bill1.Companyad = CompanyAddress1 + ";Amount"
                    End If

                    ' The penalty in column 8 is optional. A null leaves the row without a penalty
                    ' and adds nothing to penaltyTotal.
                    Try
                        bill1.penalty = sliprdr1.GetString(8)
                        penaltyTotal = penaltyTotal + sliprdr1.GetString(8)
                    Catch ex As Exception
                    End Try

                    billItems = billItems + 1

                    amount = amount + rowAmount
                    grandTotal = CInt(grandTotal + Format(rowAmount, "0.00"))

                    ' The weight and area totals run across all bills and feed the summary row.
                    ' grandTotal still grows from rowAmount in weight mode.
                    totalWeight = totalWeight + wt1
                    totalArea = totalArea + area
                    bills.Add(bill1)

                End While
                sliprdr1.Close()

            Catch slipex As Exception
            End Try
        Next


        ' One summary row closes the whole listing after every bill.
        Dim billob As New purchaseBill_class
        netAmount = grandTotal
        ' id joins the unformatted area total with "Area", for example "42.5Area".
        billob.id = totalArea & "Area"
        If CheckBox2.Checked = False Then
            billob.Companynm = Format(grandTotal, "0.00")
            billob.Companyad = Format(penaltyTotal, "0.00")
        Else
            ' In weight mode Companynm is the overall weight per area, for example 100 / 40 =
            ' "2.50".
            billob.Companynm = Format(totalWeight / totalArea, "0.00")
            billob.Companyad = Format(penaltyTotal, "0.00")
        End If

        ' netAmount is the total less the penalties as a two-place string, for example 1200 -
        ' 150.5 = "1049.50". It is shown and spelled out only in amount mode, and only when it is
        ' at least 0.5.
        netAmount = Format(grandTotal - penaltyTotal, "0.00")
        If CheckBox2.Checked = False Then
            billob.ad = netAmount
            If netAmount >= 0.5 Then
                inWords = CheckForLakhs(TextNumber(netAmount))
                billob.dat = inWords
            Else
                billob.dat = "Zero"
            End If
        End If

        ' comp is the supplier of the last row read, so the address belongs to that supplier even
        ' when several were listed. A failed lookup leaves BillNo unset.
        Try
            slipstr = "select street from contractor where cid=@cid"
            Dim cmd As MySqlCommand
            Dim rdr As MySqlDataReader
            cmd = New MySqlCommand(slipstr, con)
            cmd.Parameters.AddWithValue("@cid", comp)
            rdr = cmd.ExecuteReader()

            While rdr.Read
                billob.BillNo = "Address: " + rdr.GetString(0)
                Exit While
            End While
            rdr.Close()
        Catch ex As Exception

        End Try

        bills.Add(billob)
        ' The weaving list is shown in ReportViewer3, which the CheckBox1 handler makes visible.
        BindingSource.DataSource = bills
        ReportViewer3.RefreshReport()
    End Function
    ''' <summary>
    ''' Looks up a weaving rate by supplier id, osno, quality and design on con5, which it opens and
    ''' closes on each call. If any argument is empty it returns 0 without running a query.
    ''' Otherwise it returns the first matching weavingrate, or 0 when no row matches.
    ''' </summary>
    Public Function Find_rate(ByVal id As String, ByVal osno As String, ByVal quality As String, ByVal design As String) As Decimal
        Dim rdrPid As MySqlDataReader
        If id = "" Or osno = "" Or quality = "" Or design = "" Then
            Return 0
        Else
            Dim rate As Decimal = 0

            Try
                con5.Open()

                Dim sql As String = "select distinct(weavingrate) from isumasterrate where id=@id and osno=@osno and qlty=@qlty and design=@design"


                Dim pidcmd As New MySqlCommand(sql, con5)
                pidcmd.Parameters.AddWithValue("@id", id)
                pidcmd.Parameters.AddWithValue("@osno", osno)
                pidcmd.Parameters.AddWithValue("@qlty", quality)
                pidcmd.Parameters.AddWithValue("@design", design)

                rdrPid = pidcmd.ExecuteReader()
                While rdrPid.Read
                    ' The rate is read as text and converted to Decimal on assignment. Exit While
                    ' keeps only the first row.
                    rate = rdrPid.GetString(0)
                    Exit While
                End While


            Catch ex As Exception
            Finally
                rdrPid.Close()
                con5.Close()
            End Try
            Return rate

        End If
    End Function

    ''' <summary>
    ''' Enter in cmbbil runs load_matdata directly, whatever the state of CheckBox1.
    ''' </summary>
    Private Sub cmbbil_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbbil.KeyDown
        If e.KeyCode = Keys.Enter Then

            load_matdata()

        End If

    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' This handles CheckBox1, the Weaving option. The lists are reloaded only
    ''' when it becomes checked; when it is cleared, the newly checked option's own handler reloads
    ''' them. Weaving output goes to ReportViewer3 and everything else to ReportViewer4. Both fill
    ''' the same area and share BindingSource, so only one is shown at a time.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            load_name()
            load_matchno()
            ReportViewer4.Visible = False
            ReportViewer3.Visible = True
        Else
            ReportViewer4.Visible = True
            ReportViewer3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the newly checked button and for the one being cleared, so
    ''' switching between two options runs both handlers, and each one reloads both lists.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        load_name()
        load_matchno()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        load_name()
        load_matchno()
    End Sub

    ''' <summary>
    ''' Stores the checked option as a code in sale_item. Load maps the same codes back when the
    ''' form opens again.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If RadioButton2.Checked = True Then

            sale_item = 20

        ElseIf RadioButton1.Checked = True Then

            sale_item = 22
        ElseIf RadioButton3.Checked = True Then
            sale_item = 24

        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        load_name()
        load_matchno()
    End Sub

    ''' <summary>
    ''' Picking a name narrows cmbbil to that party's numbers through load_chno.
    ''' </summary>
    Private Sub cmbnm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbnm.SelectedIndexChanged
        load_chno()
    End Sub
    ''' <summary>
    ''' Refills cmbbil with the distinct placematorder slip numbers whose id equals the chosen name.
    ''' It also clears the typed text, so no earlier number filters load_matdata. It queries
    ''' placematorder whichever source is selected.
    ''' </summary>
    Public Function load_chno()
        cmbbil.Items.Clear()
        cmbbil.AutoCompleteCustomSource.Clear()
        cmbbil.Text = ""
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim str As String
        str = "select distinct(slipno) from placematorder where id = @id order by slipno "

        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbnm.Text)
        rdr = cmd.ExecuteReader()
        ' As in the other list loaders, Finally closes the reader so con is free again even when
        ' reading fails.
        Try
            While rdr.Read()
                cmbbil.Items.Add(rdr.GetString(0))

                cmbbil.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function

End Class
