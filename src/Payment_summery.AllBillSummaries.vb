' Builds a per-challan payment summary in ListView1 for purchases within the Datfrom to Datto
' range, with one routine for carpet purchases and one for material purchases. Each routine first
' collects the challan numbers whose header date passes CheckGreaterMonth against both bounds. It
' then re-reads every row of each challan to total its value and tax, and sums the matching
' payments through the second connection con3. Each challan becomes one list row showing its
' remainder and a running balance. Both routines need con open with no active reader and con3
' closed on entry, and both reset the shared Tot_pcs after each challan.
Imports MySql.Data.MySqlClient

Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one list row per carpet challan with these columns: date, supplier id, price, value,
    ''' paid, adjustment, remainder and running balance.
    ''' </summary>
    Sub load_datallpursum()
        ListView1.Items.Clear()
        ' balance has no initializer, so it starts at 0 and carries a running total across
        ' challans; for example, remainders of 500 and then -100 show balances of 500 and then
        ' 400.
        Dim balance, amount As Decimal
        Dim remain As Decimal = 0
        Dim idno As String = ""
        Dim cmd1, cmd4 As MySqlCommand
        Dim dr As MySqlDataReader
        Dim sta As String = CStr(False)
        Dim a As Integer = 0
        Dim sno As Integer = 0
        Dim pamount As Decimal = 0

        Dim headname As String = "HEAD OFFICE-SRINAGAR"
        Dim headname1 As String = "HEAD OFFICE"

        Dim tpaid As New List(Of String)
        ' Distinct applies to the challan and date pair, so a challan whose rows carry two dates
        ' in range is returned twice, and is added to tpaid only once.
        cmd1 = New MySqlCommand("select distinct(challan),dat from purchase  where sid <> '" & headname & "' and sid <> '" & headname1 & "' order by challan", con)
        dr = cmd1.ExecuteReader
        Try
            Do While dr.Read
                idno = dr.GetValue(0)
                ' idno is a String compared with a number, so it is converted first and only
                ' challans below 999 are kept. A value that cannot be converted throws, and the
                ' Catch closes the reader, keeping only the challans collected so far.
                If idno < 999 Then
                    ' The header date must pass both checks: after the from date in the first call
                    ' and before the to date in the second.
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) And Not tpaid.Contains(dr.GetString(0)) Then
                        tpaid.Add(dr.GetString(0))
                    End If
                End If

            Loop
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        Dim d As Boolean = False
        Dim x As Integer = 0
        For i As Integer = 0 To tpaid.Count - 1

            d = False
            Dim paid As Decimal = 0
            Dim Basic_Amount As Decimal = 0
            Dim cAmt As New MySqlCommand
            Dim Z1 As Decimal = 0
            Dim Z0 As Decimal = 0

            Dim count As Integer = 0
            Dim sDat As String = ""
            Dim sId As String = ""
            Dim sPrice As String = ""
            ' All rows of the challan are fetched, and each is date-filtered again in the loop,
            ' because the challan may also hold rows outside the range.
            cmd4 = New MySqlCommand("select * from purchase where challan =@challan", con)
            cmd4.Parameters.AddWithValue("@challan", tpaid(i))
            dr = cmd4.ExecuteReader
            Try
                Do While dr.Read
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) Then
                        ' count is reset here and incremented once below, so each in-range row
                        ' counts as exactly one piece.
                        count = 0

                        d = False
                        ' cAREA is cleared first, so a row whose area cannot be worked out adds 0
                        ' rather than the previous row's area.
                        cAREA = 0
                        Try
                            If (dr.GetString(10) = "M") Then
                                calculateArea(dr.GetString(7), "Meter")
                            ElseIf dr.GetString(10) = "F" Then
                                calculateArea(dr.GetString(7), "Feet")
                            ElseIf (dr.GetString(10) = "Y") Then
                                calculateArea(dr.GetString(7), "Yard")
                            ElseIf dr.GetString(10) = "I" Then
                                calculateArea(dr.GetString(7), "Inch")
                            ElseIf (dr.GetString(10) = "P") Then
                                calculateArea(dr.GetString(7), "Piece")
                            End If
                        Catch ex As Exception
                        End Try
                        count += 1
                        Dim region As String = ""
                        Dim area As String = ""
                        Dim quality As String = ""

                        Dim price1 As String = ""
                        Dim Adj As Decimal = 0
                        Try
                            ' sDat, sId and sPrice are overwritten by each in-range row, so the
                            ' list row and the payment lookup use the last such row. If no row is
                            ' in range, sId stays empty and Z0 stays 0.
                            sDat = dr.GetString(1)
                            sId = dr.GetString(4)
                            sPrice = dr.GetString(2)
                            region = dr.GetString(5)
                            area = dr.GetString(6)
                            quality = dr.GetString(8)

                            price1 = dr.GetString(2)
                        Catch ex As Exception

                        End Try


                        Try

                            ' Column 9 is the rate per unit of area; if it fails to convert, the
                            ' rate falls back to 0 and the row adds nothing to Z0.
                            Basic_Amount = dr.GetString(9)
                            ' Adj is 0 on both paths, so Z1 stays 0 in this method and the
                            ' adjustment column shows 0.
                            Adj = "0"
                        Catch ex As Exception

                            Basic_Amount = "0"
                            Adj = "0"
                        End Try

                        Try
                            ' Each row's value is rounded to a whole number before it is added;
                            ' for example, area 2.63 at rate 40 gives 105.2, which is added as
                            ' 105.
                            Z0 = Z0 + (Format((cAREA * Basic_Amount * count), "0"))
                            Z1 = Z1 + (Format((cAREA * Adj * count), "0"))
                            Tot_pcs = Tot_pcs + count
                            Basic_Amount = "0"
                            Adj = "0"
                            ' paid is read last in this block, so a column 11 value that cannot be
                            ' added only skips the row's paid amount and keeps its Z0 and piece
                            ' count.
                            paid = paid + dr.GetString(11)

                        Catch ex As Exception

                        End Try


                    End If
                Loop
                ' con3 is opened and closed once per challan, so it must be closed on entry. If it
                ' is already open, Open throws and the outer Catch drops this challan's list row.
                con3.Open()
                amount = 0
                ' Payments are matched on the challan number, the process 'Purchase Carpet' and
                ' the supplier id of the last in-range row.
                cAmt = New MySqlCommand("select amount from payments where slipno =@slipno  and processof='Purchase Carpet'and id= @id", con3)
                cAmt.Parameters.AddWithValue("@slipno", tpaid(i))
                cAmt.Parameters.AddWithValue("@id", sId)
                Dim drpay As MySqlDataReader = cAmt.ExecuteReader
                Try
                    Do While drpay.Read
                        amount = amount + (drpay.GetValue(0))
                    Loop
                Catch ex As Exception

                Finally
                    drpay.Close()
                    con3.Close()
                End Try

                ' For example, a value of 1000, payments of 300, paid on rows of 200 and a Z1 of 0
                ' give remain 500.
                remain = Z0 - amount - paid + Z1

                balance += remain
                drpay.Close()
                con3.Close()


                a = ListView1.Items.Add(sDat).Index
                ListView1.Items.Item(a).SubItems.Add(sId)
                ListView1.Items.Item(a).SubItems.Add(sPrice)
                ListView1.Items.Item(a).SubItems.Add(Z0)
                ' The paid column adds the payments-table sum to the paid values stored on the
                ' purchase rows.
                ListView1.Items.Item(a).SubItems.Add(amount + paid)

                ListView1.Items.Item(a).SubItems.Add(Z1)
                ListView1.Items.Item(a).SubItems.Add(remain)

                ListView1.Items.Item(a).SubItems.Add(balance)

                dr.Close()
            Catch ex As Exception
                con3.Close()


                dr.Close()
            End Try
            a += 1
            sno += 1
            ' Tot_pcs is a class member, not a local, so it is reset here to start each challan's
            ' piece count at 0.
            Tot_pcs = 0
        Next

    End Sub
    ''' <summary>
    ''' Follows the same flow as load_datallpursum for purchasematerial, but uses each row's
    ''' quantity instead of an area and a GST percentage for the tax column.
    ''' </summary>
    Sub load_datallpursummat()

        ListView1.Items.Clear()
        Dim b_balance As Decimal = 0
        Dim remain As Decimal = 0
        Dim idno As String = ""
        Dim cmd1, cmd4 As MySqlCommand
        Dim dr As MySqlDataReader
        Dim sta As String = CStr(False)
        Dim a As Integer = 0
        Dim sno As Integer = 0
        Dim pamount As Decimal = 0

        ' These four members are overwritten with the supplier names to leave out. Unlike the
        ' carpet query, this query applies no numeric limit to the challan.
        id = "HEAD OFFICE"
        id2 = "HEAD OFFICE-SRINAGAR"
        id3 = "B.O. DELHI"
        id4 = "B.O.DELHI"
        Dim tpaid As New List(Of String)
        cmd1 = New MySqlCommand("select distinct(chno),dat from purchasematerial  where name <> '" & id & "' and name <> '" & id2 & "' and name <>'" & id3 & "'and name <> '" & id4 & "' order by chno", con)
        dr = cmd1.ExecuteReader
        Try
            Do While dr.Read
                idno = dr.GetValue(0)

                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) And Not tpaid.Contains(dr.GetString(0)) Then

                    tpaid.Add(dr.GetString(0))

                End If
            Loop
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        Dim d As Boolean = False

        Dim x As Integer = 0
        For i As Integer = 0 To tpaid.Count - 1
            d = False
            Dim b As Decimal = 0
            Dim cAmt As New MySqlCommand
            Dim Basic_Amount As Decimal = 0
            Dim Z1 As Decimal = 0
            Dim Z0 As Decimal = 0

            Dim amount As Decimal
            Dim count As Decimal = 0
            Dim mDat As String = ""
            Dim mId As String = ""
            Dim mPrice As String = ""
            cmd4 = New MySqlCommand("select * from purchasematerial where chno =@chno", con)
            cmd4.Parameters.AddWithValue("@chno", tpaid(i))
            dr = cmd4.ExecuteReader
            Try
                Do While dr.Read
                    ' In select * on purchasematerial the date is column 0, whereas the header
                    ' query returns it as column 1.
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) Then

                        count = 0
                        d = False
                        Dim region As String = ""
                        Dim area As String = ""
                        Dim quality As String = ""
                        Dim price1 As String = ""
                        Dim Adj As Decimal = 0
                        Try
                            mDat = dr.GetString(0)
                            mId = dr.GetString(2)
                            mPrice = dr.GetString(9)
                            ' count is the row's quantity from column 6; if it cannot be read,
                            ' count stays 0 and the row adds nothing.
                            count = count + dr.GetValue(6)

                            price1 = dr.GetString(9)
                        Catch ex As Exception

                        End Try


                        Try
                            ' Column 7 is the unit rate. If it or column 11 fails to convert, both
                            ' are set to 0.
                            Basic_Amount = dr.GetValue(7)
                            Adj = dr.GetValue(11)


                        Catch ex As Exception

                            Basic_Amount = "0"
                            Adj = "0"

                        End Try

                        Try
                            ' Because this line shares one Try with the totals, an exception here
                            ' skips the row's Z0, Z1 and piece totals.
                            b = b + dr.GetValue(11)

                            ' The row value is rounded to two decimals before it is added; for
                            ' example, 3.333 * 12.5 = 41.6625 is added as 41.66.
                            Z0 = Z0 + Format((Basic_Amount * count), "0.00")
                            ' GST is the row value times the GST % in column 11, as load_purmat,
                            ' e.g. 50 * 10 * 5 / 100 = 25.
                            Z1 = Z1 + Format((Basic_Amount * count * Adj / 100), "0.00")
                            Tot_pcs = Tot_pcs + count
                            Basic_Amount = "0"
                            Adj = "0"

                        Catch ex As Exception

                        End Try


                    End If
                Loop

                con3.Open()
                amount = 0
                ' Payments are matched on the challan number, the process 'Purchase Material' and
                ' the supplier id of the last in-range row.
                cAmt = New MySqlCommand("select amount from payments where slipno =@slipno  and processof='Purchase Material'and id= @id", con3)
                cAmt.Parameters.AddWithValue("@slipno", tpaid(i))
                cAmt.Parameters.AddWithValue("@id", mId)
                Dim drpay As MySqlDataReader = cAmt.ExecuteReader
                Try
                    Do While drpay.Read
                        amount = amount + (drpay.GetValue(0))
                    Loop
                Catch ex As Exception

                Finally
                    drpay.Close()
                    con3.Close()
                End Try

                ' Unlike purchases, no paid term is subtracted here. Only the payments table
                ' reduces the amount owed, e.g. 500 - 300 + 25 = 225.
                remain = Z0 - amount + Z1
                b_balance += remain
                drpay.Close()
                con3.Close()


                a = ListView1.Items.Add(mDat).Index
                ListView1.Items.Item(a).SubItems.Add(mId)
                ListView1.Items.Item(a).SubItems.Add(mPrice)
                ListView1.Items.Item(a).SubItems.Add(Z0)
                ' Unlike the carpet summary, the paid column here shows only the payments-table
                ' sum.
                ListView1.Items.Item(a).SubItems.Add(amount)

                ListView1.Items.Item(a).SubItems.Add(Z1)
                ListView1.Items.Item(a).SubItems.Add(remain)

                ListView1.Items.Item(a).SubItems.Add(b_balance)


                dr.Close()
            Catch ex As Exception
                con3.Close()


                dr.Close()
            End Try
            a += 1
            sno += 1
            Tot_pcs = 0
        Next

    End Sub
End Class
