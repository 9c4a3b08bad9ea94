' Builds a purchase-carpet ledger in ListView1 for the party chosen in cmbnam, narrowed to one
' bill when cmbbilno has text. load_datapur first writes an opening-balance row from netbal. It
' then gathers the distinct dates found in purchase and in payments and sorts them. For each date
' it lists the purchase rows, then one payment row per ddno. A running balance in prevbalance
' rises with each purchase amount and falls with each payment. The con connection must already be
' open, while con2, con3 and con4 are opened and closed here around nested queries.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_datapur()
        ' Clearing first keeps slno equal to the index of the row just added, which every
        ' Items(slno) call below relies on.
        ListView1.Items.Clear()
        Dim cmd, cmd1, cmd2, cmd8 As MySqlCommand
        Dim k As Integer
        Dim dat As String
        Dim list As New List(Of String)
        k = 0
        Dim SQL, bilno, SQL1, dat1, ddnos, remark, processof, bill, ddno As String
        Dim searchData, searchData1, searchData2, searchData3, searchData4, searchData7, searchData8 As MySqlDataReader
        Dim i As Integer
        Dim amount, prevbal As Decimal
        Dim days As Decimal
        Dim f As Boolean
        Dim p1, pbal, p, paid, com As Decimal
        Dim amts, per, bg As Decimal
        Dim prevdat As String
        prevbal = 0
        prevdat = ""
        Dim fobt As Boolean
        fobt = False
        prevbal = 0
        Dim slno As Integer
        slno = 0
        Dim prevbalance As Decimal
        SQL = "select * from netbal where id= @id and remark2 ='purchase carpet'"
        ' con is used without being opened here, so it must already be open. Later nested queries
        ' use other connections because a reader on con is still open at that point.
        cmd = New MySqlCommand(SQL, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        searchData = cmd.ExecuteReader
        Try
            ' Each netbal row whose date passes both CheckGreaterMonth tests against Datfrom and
            ' Datto overwrites prevdat and prevbal. The last qualifying row returned by the reader
            ' therefore supplies the opening balance.
            While searchData.Read = True
                If (CheckGreaterMonth(Datfrom.Text, searchData.GetValue(1)) _
                            And CheckGreaterMonth(searchData.GetValue(1), Datto.Text) = True) Then
                    prevdat = searchData.GetString(1)
                    prevbal = CDec(searchData.GetValue(2))
                    fobt = True
                End If
            End While
            searchData.Close()
        Catch ex As Exception
            searchData.Close()
        End Try

        ' Without a qualifying netbal row, the opening row is dated Datfrom and its balance stays
        ' 0.
        If fobt = True Then
            prevdat = prevdat
        Else
            prevdat = Datfrom.Text
        End If
        ' The opening row puts prevbal in the fourth column and the last two columns, the same
        ' places that later hold a purchase's amount, net amount and running balance.
        ListView1.Items.Add(prevdat)
        ListView1.Items(slno).SubItems.Add("Opening Balance")
        ListView1.Items(slno).SubItems.Add("Opn.Bal.")
        ListView1.Items(slno).SubItems.Add(prevbal)
        ListView1.Items(slno).SubItems.Add("0.00")
        ListView1.Items(slno).SubItems.Add("0.00")
        ListView1.Items(slno).SubItems.Add(prevbal)
        ListView1.Items(slno).SubItems.Add(prevbal)
        slno = slno + 1
        ' prevbalance has no earlier assignment, so it starts from the Decimal default of 0 and
        ' equals the opening balance after this line.
        prevbalance = prevbalance + prevbal
        If Not cmbbilno.Text = "" Then
            SQL = "select distinct(dat) from purchase where sid= @id and challan = @bilno"
        Else
            SQL = "select distinct(dat) from purchase where sid= @id"
        End If

        cmd = New MySqlCommand(SQL, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        If Not cmbbilno.Text = "" Then cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        searchData = cmd.ExecuteReader
        Try
            While searchData.Read = True
                ' When a bill number is chosen the Then branch is empty, so dates are kept without
                ' the Datfrom to Datto check. Otherwise a date outside that range skips to the
                ' next row.
                If Not cmbbilno.Text = "" Then
                Else
                    If (CheckGreaterMonth(Datfrom.Text, searchData.GetValue(0)) _
                        And CheckGreaterMonth(searchData.GetValue(0), Datto.Text) = True) Then
                    Else
                        Continue While
                    End If
                End If
                list.Add(searchData.GetString(0))
            End While
            searchData.Close()
        Catch ex As Exception
            searchData.Close()
        End Try
        If Not cmbbilno.Text = "" Then
            SQL = "select distinct(dat) from payments where processof='purchase carpet'and id= @id and slipno = @bilno"
        Else
            SQL = "select distinct(dat) from payments where processof='purchase carpet'and id= @id"
        End If

        cmd = New MySqlCommand(SQL, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        If Not cmbbilno.Text = "" Then cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        searchData = cmd.ExecuteReader
        Try
            While searchData.Read = True
                If Not cmbbilno.Text = "" Then
                Else
                    If (CheckGreaterMonth(Datfrom.Text, searchData.GetValue(0)) _
                        And CheckGreaterMonth(searchData.GetValue(0), Datto.Text) = True) Then
                    Else
                        Continue While
                    End If
                End If
                ' A payment date already in list from the purchase query is not added again, so
                ' each date is processed once in the loop below.
                f = False
                For k = 0 To list.Count - 1
                    If searchData.GetString(0) = list(k) Then
                        f = True
                        Exit For
                    End If
                Next
                If f = False Then list.Add(searchData.GetString(0))
            End While
            searchData.Close()
        Catch ex As Exception
            searchData.Close()
        End Try
        ' Bubble sort: each pass walks adjacent pairs and swaps them unless CheckGreaterMonth
        ' accepts the pair as ordered. With three dates, pass 1 checks pairs (0,1) and (1,2), and
        ' pass 2 checks only (0,1).
        For i = 1 To list.Count - 1
            For k = 1 To list.Count - i
                If CheckGreaterMonth(list(k - 1), list(k)) = True Then Continue For
                dat = list(k)
                list(k) = list(k - 1)
                list(k - 1) = dat
            Next
        Next

        Dim cnt As Integer
        Dim l1 As Boolean
        l1 = False
        cnt = 0
        ' Each date writes its purchase rows first and then its payment rows, so within one date
        ' the purchases appear above the payments.
        For i = 0 To list.Count - 1
            l1 = False
            Dim rtt As Decimal
            rtt = 0
            Dim cmd3 As New MySqlCommand
            Dim pat, sgst, cgst, pftax As Decimal
            pat = 0
            Dim rate, area As Decimal
            rate = 0
            Dim gt1 As Decimal
            Dim gsts, gts, gt As Decimal
            gts = 0
            Dim ttrate As Decimal
            ttrate = 0
            Dim sno1 As Decimal
            sno1 = 0
            Dim bilbal, agaisnt, scode, balamount, wappno, advanceamount As Decimal
            gt1 = 0
            balamount = 0
            Dim sno As Integer
            sno = 0
            Dim balar, a11, s1, s11 As Decimal
            Dim a1, a12, h1, h11, i1, k1, bar As Integer
            Dim ptax As Decimal
            Dim sno11 As Decimal
            If Not cmbbilno.Text = "" Then
                SQL = "select * from purchase where dat= @dat and sid= @id and challan = @bilno"
            Else
                SQL = "select * from purchase where dat= @dat and sid= @id"
            End If

            cmd = New MySqlCommand(SQL, con)
            cmd.Parameters.AddWithValue("@dat", list(i))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            If Not cmbbilno.Text = "" Then cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            searchData = cmd.ExecuteReader
            Try
                While searchData.Read = True
                    Dim v As String
                    v = searchData.GetValue(2)
                    ' Column 2 is read as a String and compared with the number 999, which
                    ' converts it to a number. Only rows below 999 are listed. Text that cannot
                    ' convert throws into the outer Catch, which closes the reader and ends that
                    ' date's purchase rows.
                    If v < 999 Then
                        If Not cmbbilno.Text = "" Then

                        Else
                            ' The Datfrom to Datto check is applied per row as well, and is again
                            ' skipped when a bill number is chosen.
                            If (CheckGreaterMonth(Datfrom.Text, searchData.GetValue(1)) _
                                        And CheckGreaterMonth(searchData.GetValue(1), Datto.Text) = True) Then
                            Else
                                Continue While
                            End If

                        End If
                        gt1 = 0
                        l1 = False
                        ' cAREA is cleared first, so a row whose area cannot be worked out adds 0
                        ' rather than the previous row's area.
                        cAREA = 0
                        Try
                            ' Column 10 picks the unit passed to calculateArea with column 7. Any
                            ' other code calls nothing, which leaves cAREA at 0 and so makes the
                            ' row's amount 0.
                            If searchData.GetString(10) = "M" Then calculateArea(searchData.GetString(7), "Meter")
                            If searchData.GetString(10) = "F" Then calculateArea(searchData.GetString(7), "Feet")
                            If searchData.GetString(10) = "Y" Then calculateArea(searchData.GetString(7), "Yard")
                            If searchData.GetString(10) = "I" Then calculateArea(searchData.GetString(7), "Inch")
                            If searchData.GetString(10) = "P" Then calculateArea(searchData.GetString(7), "Piece")
                        Catch ex As Exception

                        End Try
                        ' gt1 is fixed at 1, so the description reads 1 Pcs and the amount
                        ' formulas below multiply by one.
                        gt1 = 1
                        Dim aamt As String = ""
                        Dim add As String = ""
                        Dim mn As String = ""
                        Dim cloth As String = ""
                        Dim mrp As Decimal
                        mrp = 0
                        Try
                            aamt = searchData.GetValue(5).ToString()
                            add = searchData.GetValue(6).ToString()
                            mn = searchData.GetValue(8).ToString()
                            cloth = searchData.GetValue(2).ToString()
                            ListView1.Items.Add(searchData.GetValue(1).ToString())
                            ' The description joins columns 7, 6 and 5 with slashes and then the
                            ' piece count. Column 2 goes into the next column.
                            ListView1.Items(slno).SubItems.Add(searchData.GetValue(7).ToString() & "/" & add & "/" & aamt & "/" & gt1 & " Pcs")
                            ListView1.Items(slno).SubItems.Add(searchData.GetValue(2).ToString())
                        Catch ex As Exception

                        End Try
                        Try
                            ' A column-9 value that cannot be read or converted makes the rate for
                            ' this row 0.
                            pat = searchData.GetString(9)
                            mrp = 0
                        Catch ex As Exception
                            pat = 0
                            mrp = 0
                        End Try
                        Try
                            rtt = searchData.GetString(11)
                            ' Format with "0" rounds to a whole number before the text is stored
                            ' as Decimal. For example, cAREA 2.75 times pat 3 gives 8.25, which is
                            ' stored as 8. mrp is 0 here, so gts comes out 0.
                            rate = Format(cAREA * pat * gt1, "0")
                            gts = Format(cAREA * mrp * gt1, "0")
                            ListView1.Items(slno).SubItems.Add(rate)
                            pat = 0
                            mrp = 0
                        Catch ex As Exception
                            ListView1.Items(slno).SubItems.Add("0")
                        End Try

                        com = 0
                        amts = 0
                        ' con3 must be closed on entry, because opening a connection that is
                        ' already open throws. The Finally closes it again whether or not the read
                        ' succeeds.
                        con3.Open()
                        If Not cmbbilno.Text = "" Then
                            SQL1 = "select amount from payments where dat= @dat and processof='Purchase Carpet'and id= @id and slipno = @bilno"
                        Else
                            SQL1 = "select amount from payments where dat= @dat and processof='Purchase Carpet'and id= @id"
                        End If

                        cmd1 = New MySqlCommand(SQL1, con3)
                        cmd1.Parameters.AddWithValue("@dat", list(i))
                        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                        If Not cmbbilno.Text = "" Then cmd1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                        searchData1 = cmd1.ExecuteReader
                        Try
                            While searchData1.Read = True
                            End While
                            searchData1.Close()
                            con3.Close()

                            ListView1.Items(slno).SubItems.Add(rtt)
                        Catch ex As Exception
                            ListView1.Items(slno).SubItems.Add("0")
                        Finally
                            searchData1.Close()
                            con3.Close()
                        End Try

                        amts = ((rate - com) - rtt) + gts
                        ' The net amount is rate less rtt plus gts. With rate 500, rtt 50 and gts
                        ' 0, the row shows 450 and the running balance grows by 450.
                        amts = (rate - rtt) + gts

                        prevbalance = prevbalance + amts

                        ' p keeps the last purchase row's gts and is shown on the payment rows of
                        ' the same date. If a date had no purchase rows, p holds the value from an
                        ' earlier date, or 0 for the first.
                        p = gts
                        ListView1.Items(slno).SubItems.Add(gts)

                        ListView1.Items(slno).SubItems.Add(amts)
                        ListView1.Items(slno).SubItems.Add(prevbalance)

                        slno = slno + 1
                        cnt = cnt + 1
                    End If

                End While
                searchData.Close()

            Catch ex As Exception
                con3.Close()
                searchData.Close()
            End Try
            ' l1 is only ever set to False, so this payment block runs for every date in list.
            If Not l1 = True Then

                ' con2 carries the ddno reader while con4 runs the per-ddno query, because a MySQL
                ' connection can hold only one open reader at a time.
                con2.Open()
                If Not cmbbilno.Text = "" Then
                    SQL = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Carpet'and id= @id and slipno = @bilno"
                Else
                    SQL = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Carpet'and id= @id"
                End If

                cmd = New MySqlCommand(SQL, con2)
                cmd.Parameters.AddWithValue("@dat", list(i))
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                If Not cmbbilno.Text = "" Then cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                searchData2 = cmd.ExecuteReader

                ' One row is written per distinct ddno. Its amounts are summed into ren, while
                ' ddnos and remark take the values of the last row read.
                While searchData2.Read = True
                    Dim ren As Decimal
                    ren = 0
                    con4.Open()

                    If Not cmbbilno.Text = "" Then
                        SQL1 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Carpet'and id= @id and ddno = @ddno and slipno = @bilno"
                    Else
                        SQL1 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Carpet'and id= @id and ddno = @ddno"
                    End If

                    cmd1 = New MySqlCommand(SQL1, con4)
                    cmd1.Parameters.AddWithValue("@dat", list(i))
                    cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd1.Parameters.AddWithValue("@ddno", searchData2.GetString(0))
                    If Not cmbbilno.Text = "" Then cmd1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                    searchData3 = cmd1.ExecuteReader

                    Try
                        While searchData3.Read = True
                            ren = ren + searchData3.GetValue(0)
                            ddnos = searchData3.GetValue(1).ToString()
                            remark = searchData3.GetValue(2).ToString()
                        End While
                        searchData3.Close()
                    Catch ex As Exception
                        searchData3.Close()
                        con4.Close()
                    End Try

                    con4.Close()
                    ' A ddno whose amounts sum to zero adds no row and leaves the balance
                    ' unchanged.
                    If Not ren = 0 Then
                        ListView1.Items.Add(list(i))
                        ListView1.Items(slno).SubItems.Add("Pyt.Aganst P.Carpet " & " " & remark)
                        ListView1.Items(slno).SubItems.Add(ddnos)

                        ListView1.Items(slno).SubItems.Add("0")
                        ' Payment rows put 0 in the amount column, put ren where purchase rows
                        ' show rtt, and are coloured light green. For example, a balance of 450
                        ' and a payment of 200 leave 250.
                        ListView1.Items(slno).SubItems.Add(ren)
                        ListView1.Items(slno).SubItems.Add(p)
                        ListView1.Items(slno).SubItems.Add("0")
                        ListView1.Items(slno).BackColor = Color.LightGreen
                        prevbalance = prevbalance - ren
                        ListView1.Items(slno).SubItems.Add(prevbalance)
                        slno = slno + 1
                    End If
                End While
                searchData2.Close()
                con2.Close()
            End If

        Next
    End Sub

End Class
