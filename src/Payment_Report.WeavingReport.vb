' Builds the weaving payment report in listDue from MySQL tables of received goods, contractors,
' issue details and master rates. weav_data first collects the received dates in the chosen range
' and sorts them. It then expands them into parallel lists of slips, sizes and sheet lines, and
' runs every contractor against every entry. Each matching entry becomes a detail row: its area is
' read from cAREA after calculateArea, unit checkboxes may convert it, and its amounts come from
' the rate tables. Per-contractor totals follow each contractor's rows, then a summary repeats
' those totals and adds a grand total. The row bookkeeping depends on cnt matching the index of
' the last item added.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Partial Public Class Payment_Report
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fills listDue from scratch and returns no value. It reads through con without opening it, so
    ''' con must already be open. con1 and con3 are opened and closed here, so they must be closed
    ''' on entry. An empty cmbnam reports every contractor; otherwise only the id typed there is
    ''' reported.
    ''' </summary>
    Function weav_data()
        Dim cnt As Integer = 0
        ' Clearing first keeps the item indexes in step with cnt, which is used as a zero-based
        ' index into listDue.Items.
        listDue.Items.Clear()
        Dim adNam As New List(Of String)
        Dim gNam As New List(Of String)
        Dim gMasterAmt As New List(Of Decimal)
        Dim gRateAmt As New List(Of Decimal)
        Dim WaflNam As String

        Dim TlQty As Integer = 0
        Dim tpen As Decimal = 0

        Dim osno As String
        Dim wafl As String
        Dim wsiz As String
        Dim dat As String
        Dim id As String
        Dim trper As Decimal

        Dim rd1 As MySqlDataReader
        Dim rd2 As MySqlDataReader

        Dim gNo As New List(Of Integer)
        Dim gTQty As New List(Of Integer)
        Dim gRQty As New List(Of Decimal)
        Dim gAmt As New List(Of Decimal)
        Dim gTotal As New List(Of Decimal)

        Dim tQty As Integer = 0
        Dim trow As Integer = 0

        Dim str As String
        Dim strLine As String

        Dim tRat As Decimal = "0"
        Dim mRat As Decimal

        Dim type As New List(Of String)

        type.Clear()
        Dim unit As String

        Dim olrt As Boolean = False
        Dim acRDate As String
        Dim cmd As New MySqlCommand
        Dim rdd1 As MySqlDataReader
        Dim cmd2 As New MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim str1 As String
        Dim str2 As String
        Dim ok As Boolean
        Dim i As Integer = 0
        Dim j As Integer = 0

        ' The @id parameter is added in both cases; the unfiltered query simply ignores it.
        If cmbnam.Text <> "" Then
            str = "select distinct(recdate) from recieved where id = @id"
        Else
            str = "select distinct(recdate) from recieved"
        End If

        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        rd1 = cmd.ExecuteReader
        Dim ard As New List(Of String)
        While rd1.Read
            ' A date is kept only when CheckGreaterMonth passes with the from date before it and
            ' again with it before the to date.
            If CheckGreaterMonth(Datfrom.Text, rd1.GetValue(0)) And CheckGreaterMonth(rd1.GetValue(0), Datto.Text) Then
                ard.Add(rd1.GetString(0))
            End If
        End While
        rd1.Close()

        'sot date
        For cnt = 1 To ard.Count - 1
            ' Bubble sort: pass cnt walks the first Count - cnt pairs and swaps a pair whenever
            ' CheckGreaterMonth of the earlier and later date is False, so the order is whatever
            ' that check treats as ascending. With three dates, pass 1 checks pairs (0,1) and
            ' (1,2), and pass 2 only (0,1). Fewer than two dates skip the sort.
            For j = 1 To ard.Count - cnt
                If CheckGreaterMonth(ard(j - 1), ard(j)) = False Then

                    dat = ard(j)
                    ard(j) = ard(j - 1)
                    ard(j - 1) = dat

                End If
            Next
        Next

        Dim aSno As New List(Of String)
        Dim ardate As New List(Of String)

        ' cnt was the sort's pass counter; it must be reset here because from now on it is the
        ' index of the last ListView item added.
        cnt = 0
        j = 0
        ' aSno and ardate are parallel, with one entry per (date, slip), in sorted date order.
        For j = 0 To ard.Count - 1
            If cmbnam.Text <> "" Then
                str = "select distinct(slipno) from recieved where  recdate=@recdate and id = @id"
            Else
                str = "select distinct(slipno) from recieved where  recdate=@recdate"
            End If
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@recdate", ard.Item(j))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            rd1 = cmd.ExecuteReader
            While rd1.Read

                aSno.Add(rd1.GetString(0))
                ardate.Add(ard(j))
            End While
            rd1.Close()
        Next
        ard.Clear()


        'recdat-sno end
        Dim rSize As New List(Of String)
        Dim rSno As New List(Of String)
        Dim rTno As New List(Of String)

        ' rSize, rSno, rTno and ard are parallel, with one entry per (date, slip, size, sheet
        ' line). ard was cleared above and is refilled here in the same order.
        For j = 0 To ardate.Count - 1

            str = "select distinct recievedsiz, tno from recieved where  slipno=@slipno and recdate=@recdate order by recievedsiz"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@slipno", aSno(j))
            cmd.Parameters.AddWithValue("@recdate", ardate(j))
            rd1 = cmd.ExecuteReader
            While rd1.Read

                rSize.Add(rd1.GetString(0))
                rSno.Add(aSno(j))
                rTno.Add(rd1.GetString(1))
                ard.Add(ardate(j))
            End While
            rd1.Close()
        Next

        ' The contractor ids, ordered by id, drive the outer loop below; with a name filter the
        ' list holds at most that one id.
        If cmbnam.Text <> "" Then
            str = "select distinct(id) from recieved where id = @id order by id"
        Else
            str = "select distinct(id) from recieved order by id"
        End If

        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        rd1 = cmd.ExecuteReader
        Dim rName As New List(Of String)
        While rd1.Read
            rName.Add(rd1.GetString(0))
        End While
        rd1.Close()
        'name //

        aSno.Clear()
        Dim panels As New List(Of String)
        gNam.Clear()
        type.Clear()
        ardate.Clear()


        Dim tpenlty As Decimal = 0
        Dim ggAmt As Decimal = 0
        Dim ggTtlArea As Decimal = 0
        Dim ggndu As Decimal = 0

        Dim lrpe As Boolean = False

        Dim ggTlArea As Decimal = 0


        ' The outer loop runs over contractors, and the inner loop over every (date, slip,
        ' size, sheet line). The size list is not filtered by contractor, so lrpe decides
        ' whether this contractor actually has rows for the entry.
        For i = 0 To rName.Count - 1
            'name
            For j = 0 To ard.Count - 1

                ' Per-entry accumulators are reset so each detail row counts only its own received
                ' rows.
                lrpe = False
                cAREA = 0
                TlQty = 0
                tpen = 0

                str = "select * from recieved where id=@id  and slipno=@slipno and recievedsiz=@siz and recdate=@recdate and tno=@tno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@id", rName.Item(i))
                cmd.Parameters.AddWithValue("@slipno", rSno.Item(j))
                cmd.Parameters.AddWithValue("@siz", rSize.Item(j))
                cmd.Parameters.AddWithValue("@recdate", ard.Item(j))
                cmd.Parameters.AddWithValue("@tno", rTno.Item(j))
                rd1 = cmd.ExecuteReader
                While rd1.Read

                    acRDate = rd1.GetString(5)

                    ' The quantity is summed over every received row with the same contractor,
                    ' slip, size, date and sheet line. The string column is converted to a
                    ' number implicitly.
                    TlQty = TlQty + rd1.GetString(7)
                    tpen = tpen + rd1.GetString(8)
                    lrpe = True
                End While

                If lrpe = True Then


                    ' The item text is the date. Then follow column 0 of the received row, the
                    ' street, column 2, a placeholder for the size and the quantity. These become
                    ' SubItems 1 to 5, which the totals below read back by index.
                    listDue.Items.Add(ard(j))
                    listDue.Items(cnt).SubItems.Add(rd1.GetString(0))

                    Try
                        ' A second connection is needed because rd1 is still open on con, and a
                        ' MySQL connection serves only one open reader at a time.
                        con1.Open()
                        ok = False
                        str1 = "select distinct(street) from contractor where cid=@cid"
                        cmd2 = New MySqlCommand(str1, con1)
                        cmd2.Parameters.AddWithValue("@cid", rd1.GetString(0))
                        rd2 = cmd2.ExecuteReader
                        While rd2.Read
                            ok = True
                            listDue.Items(cnt).SubItems.Add(rd2.GetString(0))
                        End While
                        rd2.Close()
                        con1.Close()
                    Catch ex As Exception
                        ' A failed lookup still fills the street slot with "--", and ok is set so
                        ' the check below does not add a second placeholder.
                        listDue.Items(cnt).SubItems.Add("--")
                        ok = True
                        If rd2 IsNot Nothing Then rd2.Close()
                        con1.Close()
                    End Try
                    ' No contractor row was found, so "--" fills the street slot.
                    If ok = False Then
                        listDue.Items(cnt).SubItems.Add("--")
                    End If


                    listDue.Items(cnt).SubItems.Add(rd1.GetString(2))

                    listDue.Items(cnt).SubItems.Add(" ")
                    listDue.Items(cnt).SubItems.Add(TlQty)
                    Try
                        If rd1.GetString(13) = "M" Then
                            calculateArea(rd1.GetString(11), "Meter")
                            unit = "Sq.Mtr"
                        ElseIf rd1.GetString(13) = "F" Then
                            calculateArea(rd1.GetString(11), "Feet")
                            unit = "Sq.Ft"
                        ElseIf rd1.GetString(13) = "Y" Then
                            calculateArea(rd1.GetString(11), "Yard")
                            unit = "Sq.Yrd"
                        ElseIf rd1.GetString(13) = "I" Then
                            calculateArea(rd1.GetString(11), "Inch")
                            unit = "Sq.Inch"
                        ElseIf rd1.GetString(13) = "P" Then
                            calculateArea(rd1.GetString(11), "Piece")
                            unit = "Piece"

                        End If

                        ' Format returns a string rounded to two places, so cAREA is rounded here,
                        ' and every conversion below also starts from a rounded value.
                        cAREA = Format(cAREA, "0.00")

                    Catch ex As Exception
                        listDue.Items(cnt).SubItems.Add("-")
                    End Try

                    ' Conversion to square meters goes through square yards: feet divide by 9,
                    ' inches by 1296, and a square yard counts as 0.836 square meters. For
                    ' example, 18 sq ft becomes 2 sq yd and then 1.672 sq m. Pieces are left as
                    ' they are.
                    If ChkalMtr.Checked = True Then
                        If unit = "Sq.Mtr" Then
                            cAREA = Format(cAREA, "0.00")
                            unit = "Sq.Mtr"
                        ElseIf unit = "Sq.Ft" Then
                            cAREA = Format(cAREA, "0.00") / 9 * 0.836
                            unit = "Sq.Mtr"
                        ElseIf unit = "Sq.Inch" Then
                            cAREA = Format(cAREA, "0.00") / 1296 * 0.836
                            unit = "Sq.Mtr"
                        ElseIf unit = "Sq.Yrd" Then

                            cAREA = Format(cAREA, "0.00") * 0.836

                            unit = "Sq.Mtr"
                        ElseIf unit = "Piece" Then
                            cAREA = Format(cAREA, "0.00")
                            unit = "Piece"

                        End If
                    End If

                    ' This runs after the meter conversion, so with both boxes checked the area is
                    ' first turned into meters and then multiplied by 1.196 into yards; 1.672 sq m
                    ' gives about 2.00 sq yd. With neither box checked, the native unit stays.
                    If chkalYd.Checked = True Then

                        If unit = "Sq.Mtr" Then
                            cAREA = Format(cAREA, "0.00") * 1.196
                            unit = "Sq.Yrd"
                        ElseIf unit = "Sq.Ft" Then
                            cAREA = Format(cAREA, "0.00") / 9
                            unit = "Sq.Yrd"
                        ElseIf unit = "Sq.Inch" Then
                            cAREA = Format(cAREA, "0.00") / 1296
                            unit = "Sq.Yrd"
                        ElseIf unit = "Sq.Yrd" Then
                            cAREA = Format(cAREA, "0.00")
                            unit = "Sq.Yrd"
                        ElseIf unit = "Pcs" Then
                            cAREA = Format(cAREA, "0.00")
                            unit = "Pcs"
                        End If
                    End If


                    cAREA = cAREA
                    ' SubItems 6 is the total area: the area rounded to two places times the
                    ' summed quantity, so 2.50 and a quantity of 4 give 10.
                    listDue.Items(cnt).SubItems.Add(Format(cAREA, "0.00") * TlQty)
                    '** rate pick

                    con1.Open()
                    osno = ""
                    wafl = ""
                    Dim Aslip As String = ""
                    ' Issue details are looked up by column 1 (osno), column 4 (wf) and column 2
                    ' (slip) of the received row.
                    str1 = "select * from isudetails where osno=@osno and wf=@wf and slipno=@slipno"
                    cmd2 = New MySqlCommand(str1, con1)
                    cmd2.Parameters.AddWithValue("@osno", rd1.GetString(1))
                    cmd2.Parameters.AddWithValue("@wf", rd1.GetString(4))
                    cmd2.Parameters.AddWithValue("@slipno", rd1.GetString(2))
                    rd2 = cmd2.ExecuteReader

                    ' The reader is run to its end before columns 3 and 4 are taken. If that read
                    ' throws, wafl and Aslip stay empty and the rate lookup below runs with an
                    ' empty design.
                    Try
                        While rd2.Read
                        End While

                        osno = rd2.GetString(3)
                        wafl = rd2.GetString(4)
                        Aslip = rd1.GetString(2)
                    Catch ex As Exception

                    End Try

                    rd2.Close()

                    listDue.Items(cnt).SubItems(3).Text = listDue.Items(cnt).SubItems(3).Text
                    ' The placeholder in SubItems 4 becomes the size from column 11 followed by
                    ' wafl.
                    listDue.Items(cnt).SubItems(4).Text = rd1.GetString(11) & "  " & wafl

                    tRat = "0"
                    mRat = "0"
                    ' Master rates are found by order number, design and slip. Each row read
                    ' overwrites tRat (column 3) and mRat (column 5), so the last row stands; no
                    ' rows leave both at 0.
                    str1 = "select * from isumasterrate where osno=@osno and design=@design and  slipno=@slipno"
                    cmd2 = New MySqlCommand(str1, con1)
                    cmd2.Parameters.AddWithValue("@osno", rd1.GetString(1))
                    cmd2.Parameters.AddWithValue("@design", wafl)
                    cmd2.Parameters.AddWithValue("@slipno", Aslip)
                    rd2 = cmd2.ExecuteReader

                    While rd2.Read
                        Try
                            tRat = rd2.GetString(3)
                            mRat = rd2.GetString(5)

                            ' With CheckBox1 checked, the first received row for this contractor,
                            ' slip, size and date decides a late deduction. When CheckGreaterMonth
                            ' of its ddat and recdate is True, the row turns pink and txtLrat is
                            ' subtracted from the rate, so 40 less 5 gives 35. con3 is a third
                            ' connection because rd2 is still open on con1.
                            If CheckBox1.Checked = True Then
                                olrt = False
                                'extra rate$$$$$$

                                con3.Open()

                                str2 = "select ddat,recdate from recieved where id=@id  and slipno=@slipno and recievedsiz=@siz and recdate=@recdate"
                                cmd3 = New MySqlCommand(str2, con3)
                                cmd3.Parameters.AddWithValue("@id", rName.Item(i))
                                cmd3.Parameters.AddWithValue("@slipno", rSno.Item(j))
                                cmd3.Parameters.AddWithValue("@siz", rSize.Item(j))
                                cmd3.Parameters.AddWithValue("@recdate", ard.Item(j))
                                rdd1 = cmd3.ExecuteReader

                                Try
                                    While rdd1.Read
                                        If CheckGreaterMonth(rdd1.GetValue(0), rdd1.GetValue(1)) = True Then
                                            olrt = True
                                        End If
                                        Exit While
                                    End While
                                    rdd1.Close()
                                    con3.Close()
                                Catch ex As Exception
                                    rdd1.Close()
                                    con3.Close()
                                End Try
                                If olrt = True Then
                                    listDue.Items(cnt).BackColor = Color.LightPink
                                    tRat = tRat - (txtLrat.Text * 1)
                                End If

                            End If
                            'extra rate endd



                        Catch ex As Exception
                            ' Any failure while reading a rate row drops both rates to 0 for that
                            ' row.
                            tRat = "0"
                            mRat = "0"
                        End Try
                    End While

                    Try


                        ' SubItems 7 to 11 are the rate, gross amount, master amount, net after
                        ' penalties and one percent of gross. If a step throws, the Catch adds
                        ' five zeros instead.
                        listDue.Items(cnt).SubItems.Add(tRat)
                        ' For example, with an area of 2.5, a rate of 40 and a quantity of 4,
                        ' the amount is 400.00. A master rate of 30 gives 300.00. If the
                        ' penalties (column 8) of its received rows sum to 50, the net is
                        ' 350.00. One percent of the amount is 4.00.
                        trper = Format((((cAREA * tRat) * TlQty)), "0.00")
                        listDue.Items(cnt).SubItems.Add(trper)
                        trper = Format((((mRat * cAREA) * TlQty)), "0.00")
                        listDue.Items(cnt).SubItems.Add(trper)

                        trper = Format((((cAREA * tRat) * TlQty) - tpen), "0.00")
                        listDue.Items(cnt).SubItems.Add(trper)

                        trper = Format(((((cAREA * tRat) * TlQty) / 100) * 1), "0.00")
                        listDue.Items(cnt).SubItems.Add(trper)
                        tRat = "0"
                        mRat = "0"

                        rd2.Close()
                        con1.Close()
                    Catch ex As Exception
                        listDue.Items(cnt).SubItems.Add("0")
                        listDue.Items(cnt).SubItems.Add("0")
                        listDue.Items(cnt).SubItems.Add("0") 'gross
                        listDue.Items(cnt).SubItems.Add("0")
                        listDue.Items(cnt).SubItems.Add("0")

                        rd2.Close()
                        con1.Close()
                    End Try

                    ' Contractor totals are read back from the row text by index. SubItems 6
                    ' (area) goes into ggTlArea, 10 (net) into ggAmt, 8 (gross) into tpenlty, 9
                    ' (master) into ggndu, 5 (quantity) into tQty and 11 into ggTtlArea, whatever
                    ' the names suggest.
                    ggTlArea = ggTlArea + (listDue.Items(cnt).SubItems(6).Text)
                    ggAmt = ggAmt + (listDue.Items(cnt).SubItems(10).Text)
                    tpenlty = tpenlty + (listDue.Items(cnt).SubItems(8).Text)
                    ggndu = ggndu + (listDue.Items(cnt).SubItems(9).Text)

                    tQty = tQty + (listDue.Items(cnt).SubItems(5).Text)
                    Try
                        ' A failure here leaves ggTtlArea unchanged for this row.
                        ggTtlArea = ggTtlArea + listDue.Items(cnt).SubItems(11).Text

                    Catch ex As Exception

                    End Try


                    ' cnt and trow advance only when a detail row was added.
                    cnt = cnt + 1

                    trow = trow + 1
                End If
                rd1.Close()
            Next

            ' Only contractors with at least one detail row get a total row and a summary entry.
            ' The total row puts each sum in the same column as the detail values it came from.
            If trow > 0 Then




                listDue.Items.Add("Total.")
                listDue.Items(cnt).BackColor = Color.LightSkyBlue
                listDue.Items(cnt).SubItems.Add(trow & "  Items")
                listDue.Items(cnt).SubItems.Add("-")
                listDue.Items(cnt).SubItems.Add("-")
                listDue.Items(cnt).SubItems.Add("-")
                listDue.Items(cnt).SubItems.Add(tQty)
                listDue.Items(cnt).SubItems.Add(ggTlArea)
                listDue.Items(cnt).SubItems.Add("-")
                listDue.Items(cnt).SubItems.Add(tpenlty)
                listDue.Items(cnt).SubItems.Add(ggndu)
                listDue.Items(cnt).SubItems.Add(ggAmt)
                listDue.Items(cnt).SubItems.Add(ggTtlArea)

                ' These lists are parallel, with one entry per contractor that had rows.
                gNo.Add(trow)
                gTQty.Add(tQty)
                gRQty.Add(ggTlArea)
                gNam.Add(rName(i))
                ' The contractor's street, from its last detail row, for the summary.
                adNam.Add(listDue.Items(cnt - 1).SubItems(2).Text)
                gRateAmt.Add(tpenlty)
                gAmt.Add(ggAmt)
                gMasterAmt.Add(ggndu)
                gTotal.Add(ggTtlArea)

                ' All accumulators are cleared, and cnt is moved past the total row, before the
                ' next contractor starts.
                trow = 0
                ggTlArea = 0
                ggTtlArea = 0
                tpenlty = 0
                ggndu = 0
                tQty = 0
                ggAmt = 0
                ggTtlArea = 0
                cnt = cnt + 1

            End If

        Next

        'summery

        listDue.Items.Add("Summery")
        ' The summary heading row gets nine blank subitems, and cnt then moves to the first
        ' summary row.
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        listDue.Items(cnt).SubItems.Add("")
        cnt = cnt + 1

        ' These variables are reused for the grand totals with new meanings. trow sums quantities,
        ' trper item counts, ggAmt gross amounts, ggTtlArea net amounts and tpenlty the one
        ' percent column.
        trow = 0
        ggTlArea = 0
        ggTtlArea = 0
        tpenlty = 0
        ggndu = 0
        tQty = 0
        ggAmt = 0
        ggTtlArea = 0
        trper = 0

        ' One green row per contractor is built from the parallel lists, in contractor order, with
        ' its values in the same columns as that contractor's total row.
        For j = 0 To gTotal.Count - 1

            listDue.Items.Add("Total.")
            listDue.Items(cnt).BackColor = Color.LightGreen
            listDue.Items(cnt).SubItems.Add(gNam(j))
            listDue.Items(cnt).SubItems.Add(adNam(j))
            listDue.Items(cnt).SubItems.Add(gNo(j) & "  Items")
            listDue.Items(cnt).SubItems.Add("-")
            listDue.Items(cnt).SubItems.Add(gTQty(j))
            listDue.Items(cnt).SubItems.Add(gRQty(j))
            listDue.Items(cnt).SubItems.Add("-")
            listDue.Items(cnt).SubItems.Add(gRateAmt(j))
            listDue.Items(cnt).SubItems.Add(gMasterAmt(j))
            listDue.Items(cnt).SubItems.Add(gAmt(j))
            listDue.Items(cnt).SubItems.Add(gTotal(j))
            cnt = cnt + 1

            trow = trow + gTQty(j)
            trper = trper + gNo(j)
            ggTlArea = ggTlArea + gRQty(j)
            ggAmt = ggAmt + gRateAmt(j)
            ggTtlArea = ggTtlArea + gAmt(j)
            ggndu = ggndu + gMasterAmt(j)
            tpenlty = tpenlty + gTotal(j)

        Next
        ' In the grand total row, the item count goes in column 3 and each sum goes in the column
        ' its source values use.
        listDue.Items.Add("Grand Total")
        listDue.Items(cnt).BackColor = Color.LightSkyBlue
        listDue.Items(cnt).SubItems.Add("-")
        listDue.Items(cnt).SubItems.Add("-")
        listDue.Items(cnt).SubItems.Add(trper & "  Items")
        listDue.Items(cnt).SubItems.Add("-")
        listDue.Items(cnt).SubItems.Add(trow)
        listDue.Items(cnt).SubItems.Add(ggTlArea)
        listDue.Items(cnt).SubItems.Add("-")
        listDue.Items(cnt).SubItems.Add(ggAmt)
        listDue.Items(cnt).SubItems.Add(ggndu)
        listDue.Items(cnt).SubItems.Add(ggTtlArea)
        listDue.Items(cnt).SubItems.Add(tpenlty)
    End Function
End Class
