' Builds the purchase report in the listDue list view from the purchase table. The report can be
' limited to the supplier typed in cmbnam, and only dates for which CheckGreaterMonth accepts both
' Datfrom and Datto are used. purch_data narrows the data in stages: dates, then challans per
' date, sizes per challan, suppliers, and rates. Each stage fills parallel lists that share an
' index and feed the next query. It then queries the matching rows for each combination and writes
' detail lines, a subtotal per supplier, a recap block and a grand total, with area figures passed
' through the shared cAREA value set by calculateArea. Button2 hands the filled list to
' printPayment.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_Report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds listDue from scratch. The counter i must always equal the number of items already
    ''' added, because each new row is addressed as listDue.Items(i) right after it is added.
    ''' </summary>
    Function purch_data()
        listDue.Items.Clear()
        Dim money As List(Of Decimal)
        Dim money_qty As List(Of Decimal)
        Dim money_tot_pdue As List(Of Decimal)

        Dim temp As String
        Dim mlength As List(Of String)
        Dim motaai As List(Of String)
        Dim check As Boolean = False
        Dim cmd1 As New MySqlCommand
        Dim numrec As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer
        Dim p As Integer
        Dim mcode, mdat, ssid, dddd1 As List(Of String)
        Dim mdue2 As List(Of String)
        Dim rsid As New List(Of String)

        Dim mrate As List(Of Decimal)
        Dim dr1 As MySqlDataReader
        Dim desc As List(Of String)
        Dim area As String
        Dim tpqty As Decimal
        Dim tpqty1 As Decimal
        Dim tmbill As Integer = 0
        ' Nothing on a Decimal or Integer is zero, so these running totals start at 0, and
        ' assigning Nothing later resets them the same way.
        Dim totd As Decimal = Nothing
        Dim totqy1 As Decimal = Nothing
        Dim totd1 As Decimal = Nothing
        Dim totd2 As Decimal = Nothing
        Dim Gsn As Integer = Nothing
        Dim Gpd As Decimal = Nothing
        ' These lists, together with money, money_qty, money_tot_pdue and ssid, get one entry per
        ' supplier subtotal at a shared index, and the recap block replays them.
        Dim tmoney As List(Of Integer)
        Dim tmoney_qty As List(Of Integer)
        Dim tmoney_qtyc As List(Of Decimal)
        Dim tmoney_qty_tot As List(Of Decimal)

        tmoney_qty = New List(Of Integer)
        tmoney = New List(Of Integer)
        money = New List(Of Decimal)
        ssid = New List(Of String)
        mdue2 = New List(Of String)
        money_qty = New List(Of Decimal)
        tmoney_qtyc = New List(Of Decimal)
        money_tot_pdue = New List(Of Decimal)
        tmoney_qty_tot = New List(Of Decimal)
        mlength = New List(Of String)
        dddd1 = New List(Of String)
        motaai = New List(Of String)
        mcode = New List(Of String)
        desc = New List(Of String)
        mdat = New List(Of String)
        mrate = New List(Of Decimal)

        Dim str1 As String
        ' An empty cmbnam means every supplier; @sid is bound either way, but only the filtered
        ' query text refers to it.
        If cmbnam.Text <> "" Then
            str1 = "select distinct(dat) from purchase where sid = @sid"
        Else
            str1 = "select distinct(dat) from purchase"
        End If
        cmd1 = New MySqlCommand(str1, con)
        cmd1.Parameters.AddWithValue("@sid", cmbnam.Text)
        dr1 = cmd1.ExecuteReader
        While dr1.Read

            ' A date is kept only when CheckGreaterMonth returns True both for (Datfrom, date) and
            ' for (date, Datto).
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(0)) = True And CheckGreaterMonth(dr1.GetValue(0), Datto.Text) = True Then

                mlength.Add(dr1.GetString(0))

            End If
        End While
        ' The reader is closed before the next command runs, since a MySQL connection serves only
        ' one open reader at a time.
        dr1.Close()

        ' Bubble sort that swaps neighbours whenever CheckGreaterMonth(earlier slot, later slot)
        ' is False, so afterwards every adjacent pair satisfies it; with zero or one date the
        ' loops do not run.
        For i = 1 To mlength.Count - 1
            For j = 1 To mlength.Count - i

                If CheckGreaterMonth(mlength.Item(j - 1), mlength.Item(j)) = False Then

                    temp = mlength.Item(j)
                    mlength.Item(j) = mlength.Item(j - 1)
                    mlength.Item(j - 1) = temp


                End If
            Next
        Next
        i = 0
        j = 0
        ' Each challan found on a date goes into motaai, with its date at the same index in dddd1,
        ' so a challan that appears on two dates yields two pairs.
        For j = 0 To mlength.Count - 1
            If cmbnam.Text <> "" Then
                str1 = "select distinct(challan) from purchase where  dat=@dat and sid = @sid"
            Else
                str1 = "select distinct(challan) from purchase where  dat=@dat"
            End If
            cmd1 = New MySqlCommand(str1, con)
            cmd1.Parameters.AddWithValue("@dat", mlength(j))
            cmd1.Parameters.AddWithValue("@sid", cmbnam.Text)
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                motaai.Add(dr1.GetString(0))
                dddd1.Add(mlength(j))
            End While
            dr1.Close()

        Next j

        mlength.Clear()
        ' Expands each (challan, date) pair into one entry per distinct siz, giving the parallel
        ' lists mcode (siz), mdat (challan) and mlength (date); this query has no supplier filter.
        For j = 0 To dddd1.Count - 1

            str1 = "select distinct(siz) from purchase where  challan=@challan and dat=@dat order by siz"
            cmd1 = New MySqlCommand(str1, con)
            cmd1.Parameters.AddWithValue("@challan", motaai.Item(j))
            cmd1.Parameters.AddWithValue("@dat", dddd1(j))
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                mcode.Add(dr1.GetString(0))
                mdat.Add(motaai.Item(j))
                mlength.Add(dddd1(j))
            End While
            dr1.Close()
        Next

        ' mdue2 receives the sorted supplier ids, and each one later drives its own subtotal
        ' block.
        If cmbnam.Text <> "" Then
            str1 = "select distinct(sid) from purchase where sid = @sid order by sid"
        Else
            str1 = "select distinct(sid) from purchase order by sid"
        End If

        cmd1 = New MySqlCommand(str1, con)
        cmd1.Parameters.AddWithValue("@sid", cmbnam.Text)
        dr1 = cmd1.ExecuteReader
        While dr1.Read()

            mdue2.Add(dr1.GetString(0))

        End While
        dr1.Close()
        motaai.Clear()
        ssid.Clear()
        desc.Clear()
        dddd1.Clear()
        ' For every supplier and every (challan, siz, date) triple, each distinct rate adds one
        ' entry across mrate, motaai, desc, dddd1 and rsid, and rsid records which supplier that
        ' entry belongs to.
        For p = 0 To mdue2.Count - 1
            For j = 0 To mlength.Count - 1

                str1 = "select distinct(rate) from purchase where sid=@sid  and challan=@challan and siz=@siz and  dat=@dat"
                cmd1 = New MySqlCommand(str1, con)
                cmd1.Parameters.AddWithValue("@sid", mdue2(p))
                cmd1.Parameters.AddWithValue("@challan", mdat.Item(j))
                cmd1.Parameters.AddWithValue("@siz", mcode.Item(j))
                cmd1.Parameters.AddWithValue("@dat", mlength(j))
                dr1 = cmd1.ExecuteReader
                While dr1.Read


                    mrate.Add(dr1.GetString(0))
                    motaai.Add(mdat.Item(j))
                    desc.Add(mcode.Item(j))
                    dddd1.Add(mlength.Item(j))
                    rsid.Add(mdue2(p))
                End While
                dr1.Close()

            Next
        Next
        ' These stage lists are no longer read; ssid is emptied so it can hold one supplier id per
        ' subtotal.
        mdat.Clear()
        ssid.Clear()
        mcode.Clear()
        mlength.Clear()

        For p = 0 To mdue2.Count - 1

            ' dddd1 holds rows for all suppliers; rows gathered for a supplier other than mdue2(p)
            ' are skipped.
            For j = 0 To dddd1.Count - 1
                If rsid(j) <> mdue2(p) Then Continue For
                ' Per-group accumulators: numrec counts matching rows, tpqty1 sums column 11 and
                ' check records whether any row matched.
                check = False
                numrec = 0
                tpqty1 = 0.0
                ' Matching on rate too keeps rows with the same challan and size but a different
                ' rate on separate lines.
                str1 = "select * from purchase where sid=@sid  and challan=@challan and siz=@siz and  dat=@dat and rate=@rate"

                cmd1 = New MySqlCommand(str1, con)
                cmd1.Parameters.AddWithValue("@sid", mdue2(p))
                cmd1.Parameters.AddWithValue("@challan", motaai.Item(j))
                cmd1.Parameters.AddWithValue("@siz", desc.Item(j))
                cmd1.Parameters.AddWithValue("@dat", dddd1.Item(j))
                cmd1.Parameters.AddWithValue("@rate", CStr(mrate.Item(j)))
                dr1 = cmd1.ExecuteReader
                ' The Finally closes the reader even when building the line throws, so the next
                ' command on con can open its own reader.
                Try
                While dr1.Read
                    numrec = numrec + 1
                    check = True
                    tpqty1 = tpqty1 + dr1.GetString(11)

                End While

                ' Detail sub-items by index: 0 date, 1 column 4, 2 dash, 3 column 2, 4 columns 7
                ' and 6, 5 row count, 6 total area, 7 column 9, 8 amount, 9 zero, 10 balance, 11
                ' one percent. The totals below read these indexes by number, so their order must
                ' not change.
                If check = True Then
                    listDue.Items.Add(dddd1(j))
                    listDue.Items(i).SubItems.Add(dr1.GetString(4))
                    listDue.Items(i).SubItems.Add("-")
                    listDue.Items(i).SubItems.Add(dr1.GetString(2))
                    listDue.Items(i).SubItems.Add(dr1.GetString(7) & "  " & dr1.GetString(6))
                    listDue.Items(i).SubItems.Add(numrec)
                    ' cAREA is reset so that a failing calculateArea leaves 0 rather than the
                    ' previous line's area.
                    cAREA = 0
                    Try
                        If dr1.GetString(10) = "M" Then
                            Call calculateArea(dr1.GetString(7), "Meter")
                            area = "Sq.Mtr"

                        ElseIf dr1.GetString(10) = "F" Then
                            Call calculateArea(dr1.GetString(7), "Feet")
                            area = "Sq.Ft"
                        ElseIf dr1.GetString(10) = "Y" Then
                            Call calculateArea(dr1.GetString(7), "Yard")
                            area = "Sq.Yrd"
                        ElseIf dr1.GetString(10) = "I" Then
                            Call calculateArea(dr1.GetString(7), "Inch")
                            area = "Sq.Inch"
                        ElseIf dr1.GetString(10) = "P" Then
                            Call calculateArea(dr1.GetString(7), "Piece")
                            area = "Piece"
                        Else
                            Call calculateArea(dr1.GetString(7), "Yard")
                            area = "Sq.Yrd"
                        End If
                        ' Converts to square metres by way of square yards: 18 Sq.Ft gives 18 / 9
                        ' = 2 square yards, and 2 × 0.836 = 1.672 Sq.Mtr. Square inches divide by
                        ' 1296 per square yard instead.
                        If ChkalMtr.Checked = True Then
                            If area = "Sq.Mtr" Then
                                cAREA = Format(cAREA, "0.00")
                                area = "Sq.Mtr"
                            ElseIf area = "Sq.Ft" Then
                                cAREA = (Format(cAREA, "0.00") / 9) * 0.836
                                area = "Sq.Mtr"
                            ElseIf area = "Sq.Inch" Then
                                cAREA = (Format(cAREA, "0.00") / 1296) * 0.836
                                area = "Sq.Mtr"
                            ElseIf area = "Sq.Yrd" Then
                                cAREA = Format(cAREA, "0.00") * 0.836
                                area = "Sq.Mtr"
                            ElseIf area = "Piece" Then
                                cAREA = Format(cAREA, "0.00")
                                area = "Piece"
                            Else
                                cAREA = Format(cAREA, "0.00")
                                area = "Sq.Mtr"
                            End If
                        End If
                        ' This block runs after the metre block, so with both boxes ticked the
                        ' value is first turned into metres and then converted from metres to
                        ' yards (× 1.196).
                        If chkalYd.Checked = True Then
                            If area = "Sq.Mtr" Then
                                cAREA = Format(cAREA, "0.00") * 1.196
                                area = "Sq.Yrd"
                            ElseIf area = "Sq.Ft" Then
                                cAREA = (Format(cAREA, "0.00") / 9)
                                area = "Sq.Yrd"
                            ElseIf area = "Sq.Inch" Then
                                cAREA = (Format(cAREA, "0.00") / 1296)
                                area = "Sq.Yrd"
                            ElseIf area = "Sq.Yrd" Then
                                cAREA = Format(cAREA, "0.00")
                                area = "Sq.Yrd"
                            ElseIf area = "Pcs" Then
                                cAREA = Format(cAREA, "0.00")
                                area = "Pcs"
                            Else
                                cAREA = Format(cAREA, "0.00")
                                area = "Sq.Yrd"
                            End If
                        End If
                        ' Rounding to two decimals here fixes the area used by every amount below:
                        ' 1.672 becomes 1.67, and with numrec 3 sub-item 6 shows 5.01.
                        cAREA = Format(cAREA, "0.00")
                        listDue.Items(i).SubItems.Add(Format(cAREA, "0.00") * numrec)

                    Catch ex As Exception

                        cAREA = 0
                        listDue.Items(i).SubItems.Add(Format(cAREA, "0.00"))

                    End Try

                    listDue.Items(i).SubItems.Add(dr1.GetString(9))
                    ' Amount is area × column 9 × row count, for example 1.67 × 100 × 3 = 501.00.
                    tpqty = Format(cAREA * dr1.GetString(9) * numrec, "0.00")
                    listDue.Items(i).SubItems.Add(tpqty)
                    ' Setting tpqty to Nothing makes it 0, so sub-item 9 is always 0 and totd2
                    ' sums only zeros.
                    tpqty = Nothing
                    listDue.Items(i).SubItems.Add(tpqty)
                    ' Balance is the amount less tpqty1, so 501.00 with tpqty1 of 101 gives
                    ' 400.00, and the next step takes 1% of it, 4.00.
                    tpqty = Format((cAREA * dr1.GetString(9) * numrec) - tpqty1, "0.00")

                    listDue.Items(i).SubItems.Add(tpqty)
                    tpqty = Format(((cAREA * dr1.GetString(9) * numrec) - tpqty1) * 1 / 100, "0.00")
                    listDue.Items(i).SubItems.Add(tpqty)

                    ' Subtotals convert the sub-item text back to numbers: 6 area, 10 balance, 8
                    ' amount, 9 zero column, 5 row count and 11 one percent.
                    totd = totd + listDue.Items(i).SubItems(6).Text
                    totqy1 = totqy1 + listDue.Items(i).SubItems(10).Text
                    totd1 = totd1 + listDue.Items(i).SubItems(8).Text
                    totd2 = totd2 + listDue.Items(i).SubItems(9).Text
                    Gsn = Gsn + listDue.Items(i).SubItems(5).Text
                    Gpd = Gpd + listDue.Items(i).SubItems(11).Text

                    ' Both counters rise only for lines actually added, which keeps i equal to the
                    ' item count.
                    i = i + 1
                    tmbill = tmbill + 1
                End If
                Finally
                    dr1.Close()
                End Try
            Next

            ' A supplier with no matching line gets neither a subtotal row nor a recap entry.
            If tmbill > 0 Then
                listDue.Items.Add("Total.")
                listDue.Items(i).BackColor = Color.LightSkyBlue
                listDue.Items(i).SubItems.Add(tmbill & "  Items")
                listDue.Items(i).SubItems.Add("-")
                listDue.Items(i).SubItems.Add("-")
                listDue.Items(i).SubItems.Add("-")
                listDue.Items(i).SubItems.Add(Gsn)
                listDue.Items(i).SubItems.Add(totd)
                listDue.Items(i).SubItems.Add("-")
                listDue.Items(i).SubItems.Add(totd1)
                listDue.Items(i).SubItems.Add(totd2)
                listDue.Items(i).SubItems.Add(totqy1)
                listDue.Items(i).SubItems.Add(Gpd)

                ' The subtotal is copied into the per-supplier lists at one shared index, and then
                ' the accumulators return to 0 for the next supplier.
                tmoney_qty.Add(tmbill)
                tmoney.Add(Gsn)
                money.Add(totd)
                ssid.Add(mdue2(p))
                money_qty.Add(totd1)
                tmoney_qtyc.Add(totqy1)
                money_tot_pdue.Add(totd2)
                tmoney_qty_tot.Add(Gpd)
                tmbill = Nothing
                totd = Nothing
                totqy1 = Nothing
                Gpd = Nothing
                totd1 = Nothing
                totd2 = Nothing
                Gsn = Nothing
                i = i + 1
            End If
        Next
        ' Header row for the per-supplier recap, padded with empty sub-items.
        listDue.Items.Add("Summery")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        listDue.Items(i).SubItems.Add("")
        i = i + 1
        ' The accumulators are reused for the grand total under different pairings. tmbill sums
        ' row counts, tpqty sums line counts, totqy1 sums amounts, Gpd sums balances and totd1
        ' sums the one-percent column, so each figure lands in the column it had in the subtotal
        ' rows.
        tmbill = Nothing
        totd = Nothing
        totqy1 = Nothing
        Gpd = Nothing
        totd1 = Nothing
        totd2 = Nothing
        Gsn = Nothing
        tpqty = Nothing
        ' Adds one green recap row per supplier that had lines; its columns 5 to 11 line up with
        ' the blue subtotal row, and the supplier id fills column 1.
        For j = 0 To tmoney_qty_tot.Count - 1
            listDue.Items.Add("Total.")
            listDue.Items(i).BackColor = Color.LightGreen
            listDue.Items(i).SubItems.Add(ssid(j))
            listDue.Items(i).SubItems.Add(tmoney_qty(j) & "  Items")
            listDue.Items(i).SubItems.Add("-")
            listDue.Items(i).SubItems.Add("-")
            listDue.Items(i).SubItems.Add(tmoney(j))
            listDue.Items(i).SubItems.Add(money(j))
            listDue.Items(i).SubItems.Add("-")
            listDue.Items(i).SubItems.Add(money_qty(j))
            listDue.Items(i).SubItems.Add(money_tot_pdue(j))
            listDue.Items(i).SubItems.Add(tmoney_qtyc(j))
            listDue.Items(i).SubItems.Add(tmoney_qty_tot(j))
            i = i + 1
            tmbill = tmbill + tmoney(j)
            tpqty = tpqty + tmoney_qty(j)
            totd = totd + money(j)
            totqy1 = totqy1 + money_qty(j)
            Gpd = Gpd + tmoney_qtyc(j)
            totd2 = totd2 + money_tot_pdue(j)
            totd1 = totd1 + tmoney_qty_tot(j)

        Next

        ' The grand total row is added even when no supplier had lines, in which case its figures
        ' are zero.
        listDue.Items.Add("Grand Total")
        listDue.Items(i).BackColor = Color.LightSkyBlue
        listDue.Items(i).SubItems.Add("-")
        listDue.Items(i).SubItems.Add(tpqty & "  Items")
        listDue.Items(i).SubItems.Add("-")
        listDue.Items(i).SubItems.Add("-")
        listDue.Items(i).SubItems.Add(tmbill)
        listDue.Items(i).SubItems.Add(totd)
        listDue.Items(i).SubItems.Add("-")
        listDue.Items(i).SubItems.Add(totqy1)
        listDue.Items(i).SubItems.Add(totd2)
        listDue.Items(i).SubItems.Add(Gpd)
        listDue.Items(i).SubItems.Add(totd1)

    End Function

    ''' <summary>
    ''' Printing is refused while listDue is empty; otherwise printPayment produces the output.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case listDue.Items.Count
            Case 0
                MsgBox("Please add data into the list...")
            Case Else
                printPayment()
        End Select

    End Sub

End Class
