' Builds a weaver's running ledger in ListView1 for the party in cmbnam, over the Datfrom to Datto
' range, and optionally for only the slip number in cmbbilno. load_saldata_rsm first writes an
' opening-balance row from netbal. It then gathers the distinct received and weaving-payment dates
' in range, orders them with CheckGreaterMonth, and walks them in that order. For each date it
' lists the received lots, priced from isudetails and isumasterrate, and deducts that date's
' weaving payments once; payments get their own green rows only when no lot took them. The running
' balance in amount and the row index in time carry through every stage, so rows must be added in
' exactly this order.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_saldata_rsm()
        Dim ref As String
        Dim rate As Decimal
        Dim remark As String
        Dim year1 As String
        Dim five As Integer = 0
        ' Holds the dates to list: received dates first, then payment dates not already present.
        ' The whole list is sorted before use.
        Dim updated As New List(Of String)
        Dim openingdate As String
        Dim flagopening As String
        Dim a As Integer
        Dim sql As String
        Dim sql3 As String
        Dim sql4 As String
        Dim sqlsmast As String
        Dim cmd4 As MySqlCommand
        Dim dr4 As MySqlDataReader
        Dim cmd3 As MySqlCommand
        Dim dr3 As MySqlDataReader
        Dim sql2 As String
        Dim cmd2 As MySqlCommand
        Dim dr2 As MySqlDataReader
        Dim dr5 As MySqlDataReader
        Dim fabrate As Decimal
        Dim amt10 As Decimal
        Dim cmd As MySqlCommand
        Dim amt4 As Decimal
        Dim dr As MySqlDataReader

        Dim sqlp As String
        Dim amount As Decimal

        ListView1.Items.Clear()
        amount = Decimal.Zero
        openingdate = ""

        flagopening = False
        amt4 = Decimal.Zero
        ' Index of the ListView row being filled. Every Items.Add is followed by SubItems.Add on
        ' Items(time), so time must advance once per added row or later columns land on the wrong
        ' row.
        Dim time As Integer = 0
        ' con is used here without being opened, so it must already be open on entry. con1 to con4
        ' are opened later with Open, so they must be closed on entry.
        sql = "select * from netbal where id= @id"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr = cmd.ExecuteReader
        While (dr.Read())
            ' If several netbal rows fall in range, the last one read wins and supplies both the
            ' opening date and amt4.
            If CheckGreaterMonth(Datfrom.Text, CStr(dr.GetValue(1))) = True And CheckGreaterMonth(CStr(dr.GetValue(1)), Datto.Text) = True Then
                openingdate = dr.GetString(1)
                amt4 = dr.GetValue(2)
                flagopening = True
            End If
        End While
        dr.Close()
        If flagopening = True Then
            openingdate = openingdate

        Else
            ' With no netbal row in range, the opening row is dated Datfrom and carries zero.
            openingdate = Datfrom.Text
        End If
        ' Columns are date, description, slip or reference, gross amount, deductions, amt9 amount,
        ' row total and running balance. The opening row puts amt4 in the gross, total and balance
        ' columns.
        ListView1.Items.Add(openingdate)

        ListView1.Items(time).SubItems.Add("Opening Balance ")

        ListView1.Items(time).SubItems.Add("Opn.Bal.")

        ListView1.Items(time).SubItems.Add(amt4)
        ListView1.Items(time).SubItems.Add("0.00")
        ListView1.Items(time).SubItems.Add("0.00")

        ListView1.Items(time).SubItems.Add(amt4)
        ListView1.Items(time).SubItems.Add(amt4)
        time = time + 1
        amount = Decimal.Add(amount, amt4)


        ' An empty cmbbilno means all slips. @slipno is still added below, but this query text
        ' does not use it.
        If cmbbilno.Text = "" Then
            sqlp = "select distinct(recdate) from recieved where id= @id"
        Else
            sqlp = "select distinct(recdate) from recieved where id= @id and slipno = @slipno"
        End If
        cmd = New MySqlCommand(sqlp, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        dr = cmd.ExecuteReader
        ' If a read fails, the reader is closed and the dates gathered so far are kept.
        Try
            While dr.Read()

                ' When CheckBox1 is checked, the lower bound comes from TextBox1 instead of
                ' Datfrom, here and for the received rows read later.
                If CheckBox1.Checked = True Then
                    If CheckGreaterMonth(TextBox1.Text, CStr(dr.GetValue(0))) = True And CheckGreaterMonth(CStr(dr.GetValue(0)), Datto.Text) = True Then
                        updated.Add(dr.GetString(0))
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, CStr(dr.GetValue(0))) = True And CheckGreaterMonth(CStr(dr.GetValue(0)), Datto.Text) = True Then
                        updated.Add(dr.GetString(0))
                    End If
                End If
            End While
            dr.Close()


        Catch ex As Exception
            dr.Close()
        End Try

        If cmbbilno.Text = "" Then
            sqlp = "select distinct(dat) from payments where processof='weaving'and id= @id"
        Else
            sqlp = "select distinct(dat) from payments where processof='weaving'and id= @id and slipno = @slipno"
        End If
        cmd = New MySqlCommand(sqlp, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        dr = cmd.ExecuteReader

        Try
            While dr.Read()

                If CheckBox1.Checked = True Then
                    If CheckGreaterMonth(TextBox1.Text, CStr(dr.GetValue(0))) = True And CheckGreaterMonth(CStr(dr.GetValue(0)), Datto.Text) = True Then
                        Dim isupdated3 As Boolean
                        isupdated3 = False
                        ' Linear search against the received dates, because a day can have both a
                        ' receipt and a payment and must be listed once. The GoTo leaves the
                        ' search at the first match.
                        For five = 0 To updated.Count - 1
                            If dr.GetString(0) = updated(five) Then
                                isupdated3 = True
                                GoTo ff23
                            End If
                        Next
ff23:
                        If isupdated3 = False Then
                            updated.Add(dr.GetString(0))
                        End If
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, CStr(dr.GetValue(0))) = True And CheckGreaterMonth(CStr(dr.GetValue(0)), Datto.Text) = True Then
                        Dim isupdated4 As Boolean
                        isupdated4 = False
                        For five = 0 To updated.Count - 1
                            If dr.GetString(0) = updated(five) Then
                                isupdated4 = True
                                GoTo ff77
                            End If
                        Next
ff77:
                        If isupdated4 = False Then
                            updated.Add(dr.GetString(0))
                        End If
                    End If
                End If
            End While
            dr.Close()


        Catch ex As Exception
            dr.Close()
        End Try


        ' Bubble sort that swaps neighbours for which CheckGreaterMonth(left, right) is False. For
        ' three dates the passes run five=1 with two=1,2, then five=2 with two=1, so each
        ' neighbouring pair ends up passing the same test the range bounds use.
        For five = 1 To updated.Count - 1
            For two = 1 To (updated.Count - five)
                If CheckGreaterMonth(updated(two - 1), updated(two)) Then
                Else
                    year1 = updated(two)
                    updated(two) = updated(two - 1)
                    updated(two - 1) = year1

                End If
            Next
        Next
        Dim flag12 As Boolean = False
        Dim six As Integer
        six = 0
        Dim quality As String
        Dim design As String
        Dim os As String
        Dim wf As String
        Dim slipno1 As String
        Dim sqlupdate As String


        ' paidin and amt10 are reset for each date, so a date's payments are deducted at most
        ' once, either through a lot row or as payment rows.
        For a = 0 To updated.Count - 1
            flag12 = False
            Dim paidin As Boolean = False
            amt10 = Decimal.Zero
            Dim iso1 As Decimal
            iso1 = Decimal.Zero
            Dim cmd5 As New MySqlCommand
            Dim sql5 As String

            Dim amt9 As Decimal
            amt9 = Decimal.Zero
            Dim price1 As Decimal
            price1 = Decimal.Zero
            Dim amt11 As Decimal
            amt11 = Decimal.Zero
            Dim totalrow1 As Integer
            totalrow1 = 0
            Dim totalrow2 As Integer
            Dim cmd6 As MySqlCommand
            Dim dr6 As MySqlDataReader
            Dim exp As Integer
            Dim fabrate123 As Decimal
            fabrate = Decimal.Zero
            totalrow2 = 0

            exp = 0

            If cmbbilno.Text = "" Then
                sql4 = "select * from recieved where recdate=@recdate and id= @id"
            Else

                sql4 = "select * from recieved where recdate=@recdate and id= @id and slipno = @slipno"
            End If
            ' dr4 stays open on con for the whole lot loop. MySqlConnection allows one open reader
            ' per connection, so the nested lookups use con1 and con3.
            cmd4 = New MySqlCommand(sql4, con)
            cmd4.Parameters.AddWithValue("@recdate", updated(a))
            cmd4.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd4.Parameters.AddWithValue("@slipno", cmbbilno.Text)
            dr4 = cmd4.ExecuteReader

            Try
                While (dr4.Read())
                    ' Columns read from recieved: 1 osno, 2 slip number, 4 wf, 7 piece count, 8
                    ' penalty (amt10, in Rs.), 11 size, 12 date, 13 unit code.
                    If CheckGreaterMonth(If(CheckBox1.Checked, TextBox1.Text, Datfrom.Text), CStr(dr4.GetValue(12))) = True And CheckGreaterMonth(CStr(dr4.GetValue(12)), Datto.Text) = True Then
                        totalrow1 = 0
                        flag12 = False
                        ' cAREA is reset before calculateArea fills it. An unknown unit code or a
                        ' failure inside calculateArea leaves it at 0, which makes amt11 and amt9
                        ' zero.
                        cAREA = 0
                        Try
                            If dr4.GetString(13) = "M" Then
                                calculateArea(dr4.GetString(11), "Meter")
                            ElseIf dr4.GetString(13) = "F" Then
                                calculateArea(dr4.GetString(11), "Feet")
                            ElseIf dr4.GetString(13) = "Y" Then
                                calculateArea(dr4.GetString(11), "Yard")
                            ElseIf dr4.GetString(13) = "I" Then
                                calculateArea(dr4.GetString(11), "Inch")
                            ElseIf dr4.GetString(13) = "P" Then
                                calculateArea(dr4.GetString(11), "Piece")
                            End If
                        Catch ex As Exception

                        End Try
                        ' Column 7, the piece count, is converted to an Integer here and
                        ' multiplies both amounts.
                        totalrow1 = dr4.GetString(7)

                        ' con1 serves both the isudetails and isumasterrate lookups. Every path
                        ' below closes it before the next received row opens it again.
                        con1.Open()
                        quality = ""
                        design = ""
                        wf = ""
                        slipno1 = ""
                        fabrate123 = Decimal.Zero
                        ' Matches the lot on osno, wf and slip number from the received row, and
                        ' on the party.
                        sql5 = "select * from isudetails where osno=@osno and wf=@wf and Slipno=@slipno and id= @id"
                        cmd5 = New MySqlCommand(sql5, con1)
                        cmd5.Parameters.AddWithValue("@osno", dr4.GetString(1))
                        cmd5.Parameters.AddWithValue("@wf", dr4.GetString(4))
                        cmd5.Parameters.AddWithValue("@slipno", dr4.GetString(2))
                        cmd5.Parameters.AddWithValue("@id", cmbnam.Text)

                        dr5 = cmd5.ExecuteReader
                        Try
                            While (dr5.Read())
                                ' flag12 turns True when any isudetails row matches. After the
                                ' loop it decides whether this received row is listed.
                                flag12 = True

                            End While
                            ' quality, design and wf come from isudetails columns 3, 4 and 5.
                            ' slipno1 keeps the received slip number for the rate lookup.
                            quality = dr5.GetString(3)
                            design = dr5.GetString(4)
                            wf = dr5.GetString(5)
                            slipno1 = dr4.GetString(2)

                            ' Starts the lot row, dated by received column 12. The description
                            ' reads like 9x12/D1/Q1/2 Pcs, built from size, design, quality and
                            ' pieces.
                            ListView1.Items.Add(dr4.GetString(12))

                            ListView1.Items(time).SubItems.Add((dr4.GetString(11) & "/" & design & "/" & quality & "/" & totalrow1 & " Pcs"))
                            ListView1.Items(time).SubItems.Add(dr4.GetString(2))


                        Catch ex As Exception
                            dr5.Close()

                        End Try
                        dr5.Close()
                        ' A lot with no isudetails match is skipped without changing time, paidin
                        ' or amount.
                        If flag12 = False Then
                            con1.Close()
                            Continue While
                        End If
                        ' Rates are keyed on osno, quality, design, slip number and party.
                        sql5 = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno and id= @id"
                        cmd5 = New MySqlCommand(sql5, con1)
                        cmd5.Parameters.AddWithValue("@osno", dr4.GetString(1))
                        cmd5.Parameters.AddWithValue("@qlty", quality)
                        cmd5.Parameters.AddWithValue("@design", design)
                        cmd5.Parameters.AddWithValue("@slipno", slipno1)
                        cmd5.Parameters.AddWithValue("@id", cmbnam.Text)
                        Try
                            dr5 = cmd5.ExecuteReader


                            ' If several rate rows match, the last one wins. Column 3 feeds amt11
                            ' and column 5 feeds amt9. A failed query sets both rates to zero.
                            While (dr5.Read())

                                fabrate = dr5.GetString(3)
                                fabrate123 = dr5.GetString(5)
                            End While
                        Catch ex As Exception

                            fabrate = "0"
                            fabrate123 = "0"

                        End Try
                        Try
                            ' Example: cAREA 6, 2 pieces, fabrate 50, fabrate123 5 and column 8 at
                            ' 30 give amt11 600.00, amt9 60.00 and amt10 30.
                            amt10 = dr4.GetString(8)
                            ' Format rounds the product to two decimals as a string, which is
                            ' converted back to Decimal.
                            amt11 = Format(cAREA * fabrate * totalrow1, "0.00")
                            amt9 = Format(cAREA * fabrate123 * totalrow1, "0.00")


                            ListView1.Items(time).SubItems.Add(amt11)
                            ' The rates are cleared so a following lot with no rate row does not
                            ' reuse them.
                            fabrate = "0"
                            fabrate123 = "0"
                            dr5.Close()
                            con1.Close()


                        Catch ex As Exception

                            ' On failure the gross column shows 0 and con1 is still closed, so the
                            ' next lot can reopen it.
                            ListView1.Items(time).SubItems.Add("0")
                            dr5.Close()
                            con1.Close()
                        End Try

                        Dim cmdmast As MySqlCommand
                        Dim dtmast As MySqlDataReader
                        Dim tax As Decimal
                        tax = Decimal.Zero
                        Dim total As Decimal
                        total = Decimal.Zero
                        ' con3 is needed because dr4 is still open on con.
                        con3.Open()
                        If cmbbilno.Text = "" Then
                            sqlsmast = "select amount from payments where dat=@dat " & " and processof='weaving'and id= @id"
                        Else
                            sqlsmast = "select amount from payments where dat=@dat " & " and processof='weaving'and id= @id and slipno= @slipno"

                        End If
                        Dim cmdmast1 As New MySqlCommand(sqlsmast, con3)
                        cmdmast1.Parameters.AddWithValue("@dat", updated(a))
                        cmdmast1.Parameters.AddWithValue("@id", cmbnam.Text)
                        cmdmast1.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                        Dim drmast1 As MySqlDataReader
                        drmast1 = cmdmast1.ExecuteReader
                        Try
                            ' All weaving payments made on this date are summed into tax and shown
                            ' together with amt10 in the deductions column of the date's first lot.
                            While (drmast1.Read())
                                tax = tax + drmast1.GetValue(0)


                            End While
                            ' The first lot listed for a date carries all of that date's payments.
                            ' Later lots on the same date get tax 0. With a payment of 100 and two
                            ' lots, the first shows 100 + amt10 and the second shows only its own
                            ' amt10.
                            If paidin Then tax = 0
                            paidin = True
                            ListView1.Items(time).SubItems.Add(tax + amt10)
                        Catch ex As Exception
                            ListView1.Items(time).SubItems.Add("0")
                        Finally
                            drmast1.Close()
                            con3.Close()
                        End Try
                        ' Continuing the example above, with tax 100: total = 600 - 100 - 30 + 60
                        ' = 530, and a prior balance of 1000 becomes 1530.
                        total = (amt11 - tax - amt10 + amt9)
                        amount = amount + total

                        ' rate keeps the amt9 of the latest listed lot, including lots from
                        ' earlier dates. The payment rows below show it in the amt9 column.
                        rate = amt9


                        ListView1.Items(time).SubItems.Add(amt9)

                        ListView1.Items(time).SubItems.Add(total)
                        ListView1.Items(time).SubItems.Add(amount)

                        drmast1.Close()
                        con3.Close()
                        ' time advances only after a lot row is complete. six counts the listed
                        ' lots.
                        time = time + 1
                        six = six + 1

                    End If
                End While
                dr4.Close()

            Catch ex As Exception
                ' A failure inside the lot loop drops the remaining lots of this date. con1 and
                ' con3 are closed so the next date can open them again.
                con1.Close()
                con3.Close()
                dr4.Close()
            End Try

            ' Payments are listed separately only when no received row of the date found an
            ' isudetails match (paidin stays False), or when the date had no received row.
            ' Otherwise they were already taken off through tax.
            If paidin = False Then
                ' dr2 stays open on con2 while each slip's amounts are read through con4.
                con2.Open()


                If cmbbilno.Text = "" Then
                    ' One payment row is produced per distinct slip paid on this date.
                    sql2 = "select distinct(slipno) from payments where dat=@dat and processof='weaving'and id= @id"
                Else
                    sql2 = "select distinct(slipno) from payments where dat=@dat and processof='weaving'and id= @id and slipno= @slipno"
                End If
                cmd2 = New MySqlCommand(sql2, con2)
                cmd2.Parameters.AddWithValue("@dat", updated(a))
                cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd2.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                dr2 = cmd2.ExecuteReader

                While (dr2.Read())
                    Dim amt5 As Decimal
                    amt5 = Decimal.Zero
                    con4.Open()
                    ' Sums every weaving payment on this slip and date. ddno and remarks are taken
                    ' from the last row read.
                    sql3 = "select amount,ddno,remarks from payments where slipno=@slipno and dat=@dat and processof='weaving'and id= @id"
                    cmd3 = New MySqlCommand(sql3, con4)
                    cmd3.Parameters.AddWithValue("@slipno", dr2.GetString(0))
                    cmd3.Parameters.AddWithValue("@dat", updated(a))
                    cmd3.Parameters.AddWithValue("@id", cmbnam.Text)
                    dr3 = cmd3.ExecuteReader
                    Try
                        While (dr3.Read())
                            amt5 = amt5 + dr3.GetValue(0)
                            ref = dr3.GetValue(1)
                            remark = dr3.GetValue(2)

                        End While
                        dr3.Close()
                    Catch ex As Exception
                        dr3.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' A slip whose amounts sum to zero adds no row and leaves the balance as it
                    ' is.
                    If amt5 <> Decimal.Zero Then

                        ' Payment row layout: gross "0", the payment sum in the deductions column,
                        ' rate in the amt9 column, total "0", and the reduced balance. It is
                        ' shaded light green.
                        ListView1.Items.Add(updated(a))

                        ListView1.Items(time).SubItems.Add(" Pyt. Aganst W.Carpet  " & remark)
                        ListView1.Items(time).SubItems.Add(ref)
                        ListView1.Items(time).SubItems.Add("0")
                        ListView1.Items(time).SubItems.Add(amt5)
                        ListView1.Items(time).SubItems.Add(rate)
                        ListView1.Items(time).SubItems.Add("0")
                        ListView1.Items(time).BackColor = Color.LightGreen
                        ' The payment lowers the running balance, so 1530 with a payment of 200
                        ' becomes 1330.
                        amount = amount - amt5
                        ListView1.Items(time).SubItems.Add(amount)
                        time = time + 1

                    End If
                End While
                dr2.Close()
                con2.Close()


            End If
        Next
    End Sub
End Class
