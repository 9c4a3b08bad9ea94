' Builds a payment summary in listDue for one finishing type (cmbId) and either one id (cmbnam) or
' every id, covering the rdat values that pass the Datfrom and Datto month checks. Control runs in
' stages: resolve the type's table, collect and sort the dates, expand them into index-aligned
' lists of date, challan and len1, then query each id against each triple to build detail rows and
' per-id totals held in parallel lists. The detail rows are then cleared and replaced by one row
' per id, with its street read over con1, and a grand total. The queries run on con, which must
' already be open. The area path reads its value through the shared TORVAVIK.components.cAREA that
' calculateArea sets.
Partial Public Class Payment_Report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query except the street lookup runs on con, and each reader is closed before the next
    ''' ExecuteReader, as the MySQL connector allows only one open reader per connection.
    ''' </summary>
    Public Function fin_data2()
        Dim unitCode As String
        Dim rdStreet As MySql.Data.MySqlClient.MySqlDataReader
        listDue.Items.Clear()
        ' The ageq lists, age and ageq3 get one entry per id that has rows, all at the same index:
        ' ageq the detail-row count, ageq1 the summed count, ageq2 quantity or area, ageq3 the id,
        ' age the amount, ageq4 the amount less penalties, ageq5 the zero column and ageq6 the
        ' discount.
        Dim ageq As New List(Of Integer)
        Dim ageq1 As New List(Of Integer)
        Dim ageq2 As New List(Of Decimal)
        Dim ageq3 As New List(Of String)
        Dim age1 As New List(Of String)
        Dim age As New List(Of Decimal)
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim cmdStreet As MySql.Data.MySqlClient.MySqlCommand
        Dim cmdType As MySql.Data.MySqlClient.MySqlCommand
        Dim rdType As MySql.Data.MySqlClient.MySqlDataReader
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader
        Dim sql As String
        Dim sqlStreet As String
        Dim sqlType As String
        Dim ald As Integer
        Dim pen As Double
        Dim idx As Integer
        Dim fIdx As Integer
        Dim ageq4 As New List(Of Decimal)
        Dim ageq5 As New List(Of Decimal)
        Dim ageq6 As New List(Of Decimal)
        ' rdats, ageldt, agel, aglen and aglen1 are reused as index-aligned lists across stages:
        ' first dates, then date-challan pairs, then date-challan-len1 triples.
        Dim rdats As New List(Of String)
        Dim ageldt As New List(Of String)
        Dim agel As New List(Of String)
        Dim aglen As New List(Of String)
        Dim aclen1 As New List(Of String)
        Dim aglen1 As New List(Of String)
        Dim adis As Decimal = 0
        Dim pc As Integer = 0
        Dim tp As Integer = 0
        Dim tq As Decimal = 0
        Dim ag As Decimal = 0
        Dim tdisc As Decimal = 0
        Dim ta As Decimal = 0
        Dim tl As Integer = 0
        Dim flag As Boolean = False
        Dim fintable As String = ""
        Dim etyp As String
        Dim areaUnit As String

        ' The table name comes from finishingtype. If several rows match, the last one read wins.
        ' If none match, fintable stays empty and the queries below have no table name.
        sqlType = "select tablename from finishingtype where finishingname=@name"

        cmdType = New MySql.Data.MySqlClient.MySqlCommand(sqlType, con)
        cmdType.Parameters.AddWithValue("@name", cmbId.Text)
        rdType = cmdType.ExecuteReader

        While rdType.Read
            fintable = "finishing" + rdType.GetString(0)
        End While
        rdType.Close()

        cmd = New MySql.Data.MySqlClient.MySqlCommand
        cmdStreet = New MySql.Data.MySqlClient.MySqlCommand

        sql = "select distinct(rdat) from " + fintable + ""
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        rd = cmd.ExecuteReader

        While rd.Read
            ' A date is kept only when both CheckGreaterMonth(Datfrom, rdat) and
            ' CheckGreaterMonth(rdat, Datto) return true; the empty Then branch and Continue While
            ' skip every other date.
            If TORVAVIK.components.CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And TORVAVIK.components.CheckGreaterMonth(rd.GetValue(0), Datto.Text) Then

            Else
                Continue While
            End If
            rdats.Add(rd.GetString(0))

        End While
        rd.Close()

        ' Bubble sort on the kept dates: pass pc compares pairs up to index Count - pc and swaps a
        ' pair whenever CheckGreaterMonth on (left, right) returns false. With two dates whose
        ' check fails, the single pass swaps them. With zero or one date neither loop runs.
        For pc = 1 To rdats.Count - 1
            For idx = 1 To rdats.Count - pc
                If TORVAVIK.components.CheckGreaterMonth(rdats(idx - 1), rdats(idx)) Then

                Else
                    etyp = rdats(idx)
                    rdats(idx) = rdats(idx - 1)
                    rdats(idx - 1) = etyp

                End If
            Next
        Next

        ' pc is reset here because it becomes the listDue row index below.
        pc = 0
        idx = 0

        ' Each sorted date expands into its distinct challans in challan order; agel and ageldt
        ' grow together, so agel(i) belongs to date ageldt(i), and dates keep their sorted order.
        For idx = 0 To rdats.Count - 1

            sql = "select distinct(challan) from " + fintable + " where  rdat=@rdat order by challan"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@rdat", rdats(idx))
            rd = cmd.ExecuteReader

            While rd.Read
                agel.Add(rd.GetString(0))
                ageldt.Add(rdats(idx))
            End While
            rd.Close()
        Next

        ' rdats is emptied so it can be reused as the date column of the triples built next.
        rdats.Clear()

        ' Each distinct len1 of a date-challan pair adds one triple, with aglen holding len1,
        ' aglen1 the challan and rdats the date at the same index. A pair with no len1 rows adds
        ' nothing. All five branches build the same query, so cmbId.Text does not change what is
        ' read here.
        For idx = 0 To ageldt.Count - 1
            If cmbId.Text = "BINDING" Then

                sql = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "

            ElseIf cmbId.Text = "KHATTI" Then
                sql = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "

            ElseIf cmbId.Text = "THOKAI" Then

                sql = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "
            ElseIf cmbId.Text = "REPAIR" Then

                sql = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "
            Else
                sql = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan"
            End If

            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@rdat", ageldt(idx))
            cmd.Parameters.AddWithValue("@challan", agel(idx))
            rd = cmd.ExecuteReader

            While rd.Read

                aglen.Add(rd.GetString(0))
                aglen1.Add(agel(idx))
                rdats.Add(ageldt(idx))

            End While
            rd.Close()
        Next
        ' An empty cmbnam reports every distinct id in id order; otherwise only the typed id,
        ' which gives no ids and no summary rows if no row has it.
        If cmbnam.Text = "" Then
            sql = "select distinct(id) from " + fintable + " order by id"
        Else
            sql = "select distinct(id) from " + fintable + " where id= @id"
        End If

        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        ' @id is added in both cases; the all-ids query simply has no placeholder for it.
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        rd = cmd.ExecuteReader

        While rd.Read
            age1.Add(rd.GetString(0))
        End While
        rd.Close()


        ' These lists are cleared before the per-id pass; ageq3 is refilled there with the ids
        ' that produce rows.
        agel.Clear()
        ageq3.Clear()
        aclen1.Clear()
        ageldt.Clear()
        ' Each id is checked against every triple in triple order, so an id's detail rows follow
        ' the sorted date, then challan, then len1 order. Only triples with matching rows add a
        ' row.
        For fIdx = 0 To age1.Count - 1

            For idx = 0 To rdats.Count - 1
                ' flag, ald and pen are reset per triple: ald counts matching rows and pen totals
                ' their field 15, so several matching rows raise the count rather than adding list
                ' rows.
                flag = False
                ald = 0
                pen = 0
                If cmbId.Text = "BINDING" Then
                    sql = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"

                ElseIf cmbId.Text = "KHATTI" Then
                    sql = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"

                ElseIf cmbId.Text = "THOKAI" Then
                    sql = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                ElseIf cmbId.Text = "REPAIR" Then
                    sql = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                Else
                    sql = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                End If

                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@id", age1(fIdx))
                cmd.Parameters.AddWithValue("@challan", aglen1(idx))
                cmd.Parameters.AddWithValue("@len1", aglen(idx))
                cmd.Parameters.AddWithValue("@rdat", rdats(idx))
                rd = cmd.ExecuteReader
                ' The Finally closes the reader even when building the row throws, so the next
                ' query on con can open its reader.
                Try

                ' pen adds up the penalties (field 15) of the matching rows.
                While rd.Read
                    flag = True
                    ald = ald + 1
                    pen = pen + CDbl(rd.GetString(15))
                End While
                ' List columns in order: 0 field 14, 1 id, 2 "-", 3 field 7, 4 len1, 5 count, 6
                ' quantity or area, 7 field 12, 8 amount, 9 "0", 10 amount minus pen, 11
                ' discount. The totals further down read these positions by index.
                Dim d22 As String = ""
                If flag = True Then
                    listDue.Items.Add(rd.GetString(14))
                    ' listDue.Items(pc) addresses the row just added only while pc equals the
                    ' number of rows added before it, so pc is advanced after each detail and
                    ' Total row.
                    listDue.Items(pc).SubItems.Add(age1(fIdx))
                    listDue.Items(pc).SubItems.Add("-")
                    listDue.Items(pc).SubItems.Add(rd.GetString(7))
                    d22 = rd.GetString(2)
                    ' This Try guards the quantity or area column: if anything in it throws, the
                    ' Catch pads columns 4 and 5 and puts 0 in column 6, so the totals below still
                    ' find their columns at the expected positions.
                    Try
                        listDue.Items(pc).SubItems.Add(aglen(idx))
                        listDue.Items(pc).SubItems.Add(ald)

                        If cmbId.Text = "BINDING" Then
                            ' For the four named types the quantity is field 11 times the row
                            ' count, for example 2.5 with 4 rows gives 10.
                            listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * ald)
                        ElseIf cmbId.Text = "KHATTI" Then
                            listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * ald)
                        ElseIf cmbId.Text = "THOKAI" Then
                            listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * ald)
                        ElseIf cmbId.Text = "REPAIR" Then
                            listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * ald)
                        Else
                            Try

                                ' unitCode is not reset per row; if reading field 4 fails it keeps
                                ' the previous row's code, or is Nothing on the first row, which
                                ' matches no letter and falls to the Yard branch.
                                unitCode = rd.GetString(4)
                                unitCode = Trim(unitCode)
                            Catch ex As Exception

                            End Try
                            ' The lines below take the area from the shared TORVAVIK.components.cAREA,
                            ' not from a return value.
                            If unitCode = "M" Then
                                TORVAVIK.components.calculateArea(aglen(idx), "Meter")
                                areaUnit = "Sq.Mtr"
                            ElseIf unitCode = "F" Then
                                TORVAVIK.components.calculateArea(aglen(idx), "Feet")
                                areaUnit = "Sq.Ft"
                            ElseIf unitCode = "Y" Then
                                TORVAVIK.components.calculateArea(aglen(idx), "Yard")
                                areaUnit = "Sq.Yrd"
                            ElseIf unitCode = "I" Then
                                TORVAVIK.components.calculateArea(aglen(idx), "Inch")
                                areaUnit = "Sq.Inch"
                            ElseIf unitCode = "P" Then
                                TORVAVIK.components.calculateArea(aglen(idx), "Piece")
                                areaUnit = "Piece"
                            Else
                                TORVAVIK.components.calculateArea(aglen(idx), "Yard")
                                areaUnit = "Sq.Yrd"
                            End If


                            ' With ChkalMtr checked the area becomes square metres after rounding
                            ' to two places; Format returns text that is converted back to a
                            ' number for the arithmetic. Square feet divide by 9, square inches by
                            ' 1296, and the yard result multiplies by 0.836, so 18 Sq.Ft gives 18
                            ' / 9 * 0.836 = 1.672. Pieces pass through unchanged.
                            If ChkalMtr.Checked = True Then

                                If areaUnit = "Sq.Mtr" Then

                                    TORVAVIK.components.cAREA = Format(TORVAVIK.components.cAREA, "0.00")

                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Sq.Ft" Then
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00") / 9) * 0.836
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Sq.Inch" Then
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00") / 1296) * 0.836
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Sq.Yrd" Then
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00")) * 0.836
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Piece" Then
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00"))
                                    areaUnit = "Piece"
                                Else
                                    TORVAVIK.components.cAREA = Format(TORVAVIK.components.cAREA, "0.00")
                                    areaUnit = "Sq.Mtr"
                                End If


                            End If

                            ' The yard conversion runs after the metre one, so with both boxes
                            ' checked the metre result goes on to square yards: 1.672 rounds to
                            ' 1.67, and 1.67 * 1.196 = 1.99732. Square feet divide by 9 and square
                            ' inches by 1296.
                            If chkalYd.Checked = True Then
                                If areaUnit = "Sq.Mtr" Then
                                    TORVAVIK.components.cAREA = Format(TORVAVIK.components.cAREA, "0.00") * 1.196
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Sq.Ft" Then
                                    TORVAVIK.components.cAREA = Format(TORVAVIK.components.cAREA, "0.00") / 9
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Sq.Inch" Then
                                    TORVAVIK.components.cAREA = Format(TORVAVIK.components.cAREA, "0.00") / 1296
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Sq.Yrd" Then
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00"))
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Piece" Then
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00"))
                                    areaUnit = "Piece"
                                Else
                                    TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00"))
                                    areaUnit = "Sq.Yrd"
                                End If
                            End If
                            ' The area is rounded to two places again, so 1.99732 becomes 2.00,
                            ' and every later amount uses this rounded per-piece area.
                            TORVAVIK.components.cAREA = (Format(TORVAVIK.components.cAREA, "0.00"))

                            ' For area types column 6 is text with the unit label, such as 6.00
                            ' Sq.Yrd for 2.00 times 3 rows. For that reason tq sums cAREA * ald
                            ' rather than parsing this column.
                            listDue.Items(pc).SubItems.Add(Format(TORVAVIK.components.cAREA * ald, "0.00") & "  " & areaUnit)
                        End If

                    Catch ex As Exception
                        If listDue.Items(pc).SubItems.Count < 5 Then listDue.Items(pc).SubItems.Add(aglen(idx))
                        If listDue.Items(pc).SubItems.Count < 6 Then listDue.Items(pc).SubItems.Add(ald)
                        listDue.Items(pc).SubItems.Add(0)
                    End Try

                    ' Column 7 is field 12 as read; the amounts in columns 8, 10 and 11 multiply
                    ' by it.
                    listDue.Items(pc).SubItems.Add(rd.GetString(12))
                    If cmbId.Text = "BINDING" Then
                        ' Column 8, the amount, is field 11 times field 12 times the row count for
                        ' the named types, for example 10 * 5 * 2 = 100.
                        listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald)
                    ElseIf cmbId.Text = "KHATTI" Then
                        listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald)
                    ElseIf cmbId.Text = "THOKAI" Then
                        listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald)
                    ElseIf cmbId.Text = "REPAIR" Then
                        listDue.Items(pc).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald)
                    Else
                        ' For area types the amount is the rounded area times the count times
                        ' field 12, for example 2.00 * 3 * 5 = 30.
                        listDue.Items(pc).SubItems.Add(Convert.ToDouble(TORVAVIK.components.cAREA * ald) * CDbl(rd.GetString(12)))
                    End If
                    ' Column 9 is "0" on every detail row, so ta, which sums it, stays 0.
                    listDue.Items(pc).SubItems.Add("0")

                    ' Column 10 deducts the summed penalties from the same amount, for example 100
                    ' - 15 = 85; pen covers all matching rows at once, not one row.
                    If cmbId.Text = "BINDING" Then
                        listDue.Items(pc).SubItems.Add((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald) - pen)
                    ElseIf cmbId.Text = "KHATTI" Then
                        listDue.Items(pc).SubItems.Add((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald) - pen)
                    ElseIf cmbId.Text = "THOKAI" Then
                        listDue.Items(pc).SubItems.Add((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald) - pen)
                    ElseIf cmbId.Text = "REPAIR" Then
                        listDue.Items(pc).SubItems.Add((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald) - pen)
                    Else
                        listDue.Items(pc).SubItems.Add((CDbl(TORVAVIK.components.cAREA) * CDbl(rd.GetString(12)) * ald) - pen)
                    End If

                    ' dis starts as the amount rounded to two places and is then cut to one
                    ' percent of it, so an amount of 100 gives a discount of 1.00.
                    Dim dis As Decimal = "0"

                    If cmbId.Text = "BINDING" Then
                        dis = Format(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald, "0.00")
                    ElseIf cmbId.Text = "KHATTI" Then
                        dis = Format(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald, "0.00")
                    ElseIf cmbId.Text = "THOKAI" Then
                        dis = Format(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald, "0.00")
                    ElseIf cmbId.Text = "REPAIR" Then
                        dis = Format(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) * ald, "0.00")
                    Else
                        dis = Format(CDbl(TORVAVIK.components.cAREA * ald) * CDbl(rd.GetString(12)), "0.00")

                    End If
                    ''''''''''''''''' Discount Calculating
                    dis = Format(dis * 1 / 100, "0.00")

                    listDue.Items(pc).SubItems.Add(dis)


                    ' tq sums the numeric quantity or area for this id, matching column 6 without
                    ' its unit label.
                    If cmbId.Text = "BINDING" Then
                        tq = tq + Format(CDbl(rd.GetString(11)) * ald, "0.00")
                    ElseIf cmbId.Text = "KHATTI" Then
                        tq = tq + Format(CDbl(rd.GetString(11)) * ald, "0.00")
                    ElseIf cmbId.Text = "THOKAI" Then
                        tq = tq + Format(CDbl(rd.GetString(11)) * ald, "0.00")
                    ElseIf cmbId.Text = "REPAIR" Then
                        tq = tq + Format(CDbl(rd.GetString(11)) * ald, "0.00")
                    Else
                        tq = tq + Format(TORVAVIK.components.cAREA * ald, "0.00")
                    End If


                    ' The running totals read the row back by column position: ag column 10, tdisc
                    ' column 8 (the amount), ta column 9, tl column 5 and adis column 11. Each
                    ' Text converts implicitly, so a non-numeric column throws, and only the
                    ' column 8 read is guarded.
                    ag = ag + listDue.Items(pc).SubItems(10).Text
                    Try
                        tdisc = tdisc + listDue.Items(pc).SubItems(8).Text
                    Catch ex As Exception

                    End Try
                    ta = ta + listDue.Items(pc).SubItems(9).Text
                    tl = tl + listDue.Items(pc).SubItems(5).Text
                    adis = adis + listDue.Items(pc).SubItems(11).Text
                    pc = pc + 1
                    ' tp counts this id's detail rows and decides whether a Total row is written.
                    tp = tp + 1
                End If
                Finally
                rd.Close()
                End Try
            Next
            ' An id with no matching triple writes no Total row and adds nothing to the per-id
            ' lists.
            If tp > 0 Then
                ' The Total row keeps the detail layout: count in column 5, quantity in 6, amount
                ' in 8, zero column in 9, net in 10 and discount in 11.
                listDue.Items.Add("Total.")
                listDue.Items(pc).BackColor = System.Drawing.Color.LightSkyBlue

                listDue.Items(pc).SubItems.Add(CStr(tp) & "  Items")
                listDue.Items(pc).SubItems.Add("-")
                listDue.Items(pc).SubItems.Add("-")
                listDue.Items(pc).SubItems.Add("-")

                listDue.Items(pc).SubItems.Add(CStr(tl))
                listDue.Items(pc).SubItems.Add(CStr(tq))
                listDue.Items(pc).SubItems.Add("-")
                listDue.Items(pc).SubItems.Add(CStr(tdisc))
                listDue.Items(pc).SubItems.Add(CStr(ta))
                listDue.Items(pc).SubItems.Add(CStr(ag))
                listDue.Items(pc).SubItems.Add(CStr(adis))


                ' These per-id totals go to the same index in every list, so index i in each list
                ' describes id ageq3(i).
                ageq.Add(tp)
                ageq1.Add(tl)
                ageq2.Add(tq)
                ageq3.Add(age1(fIdx))
                age.Add(tdisc)
                ageq4.Add(ag)
                ageq5.Add(ta)
                ageq6.Add(adis)
                ' Totals are reset only in this branch; they grow only when a row is added, so an
                ' id with no rows leaves them at zero anyway.
                tp = 0
                tq = 0
                ag = 0
                adis = 0
                tdisc = 0
                ta = 0
                tl = 0
                tdisc = 0

                ' pc moves past the Total row so the next id's first detail row is addressed
                ' correctly.
                pc = pc + 1
            End If

        Next
        ' All detail and Total rows are discarded here; they only fed the per-id lists, and the
        ' shown report is built from those lists alone.
        listDue.Items.Clear()

        ' The same total variables are reused for the grand total, with the different mapping
        ' given below.
        pc = 0
        tp = 0
        tq = 0
        ag = 0
        adis = 0
        tdisc = 0
        ta = 0
        tl = 0
        tdisc = 0
        Dim pg As Decimal = 0
        For idx = 0 To ageq6.Count - 1
            ' Each summary row is numbered from 1 and shows the id in column 1.
            listDue.Items.Add((pc + 1))
            listDue.Items(pc).BackColor = System.Drawing.Color.LightGreen
            listDue.Items(pc).SubItems.Add(ageq3(idx))

            Try
                ' The street lookup uses con1, opened and closed per id, apart from con. A failed
                ' lookup shows "--" and the report goes on.
                con1.Open()
                sqlStreet = "select distinct(street) from finisher where fid=@fid"
                cmdStreet = New MySql.Data.MySqlClient.MySqlCommand(sqlStreet, con1)
                cmdStreet.Parameters.AddWithValue("@fid", ageq3(idx))

                rdStreet = cmdStreet.ExecuteReader
                While rdStreet.Read
                    listDue.Items(pc).SubItems.Add(rdStreet.GetString(0))
                End While
                ' With no street row, "--" fills column 2 so the following columns stay in place.
                If listDue.Items(pc).SubItems.Count < 3 Then listDue.Items(pc).SubItems.Add("--")
                rdStreet.Close()
                con1.Close()
            Catch ex2 As Exception
                listDue.Items(pc).SubItems.Add("--")
                If rdStreet IsNot Nothing Then rdStreet.Close()
                con1.Close()
            End Try

            ' The remaining columns keep the detail layout: count, quantity, amount, zero column,
            ' net amount and discount at positions 5, 6, 8, 9, 10 and 11.
            listDue.Items(pc).SubItems.Add("-")
            listDue.Items(pc).SubItems.Add("-")
            listDue.Items(pc).SubItems.Add(CStr(ageq1(idx)))
            listDue.Items(pc).SubItems.Add(CStr(ageq2(idx)))
            listDue.Items(pc).SubItems.Add("-")
            listDue.Items(pc).SubItems.Add(CStr(age(idx)))
            listDue.Items(pc).SubItems.Add(CStr(ageq5(idx)))
            listDue.Items(pc).SubItems.Add(CStr(ageq4(idx)))
            listDue.Items(pc).SubItems.Add(CStr(ageq6(idx)))
            pc = pc + 1
            ' In the grand total pass tp sums counts, ag the amounts, adis the nets and tdisc the
            ' discounts, unlike their meaning in the per-id pass; pg sums the detail-row counts.
            tp = tp + ageq1(idx)
            pg = pg + CDec(ageq(idx))
            tq = tq + ageq2(idx)
            ag = ag + age(idx)
            adis = adis + ageq4(idx)
            ta = ta + ageq5(idx)
            tdisc = tdisc + ageq6(idx)
        Next
        ' The Grand Total row follows the last id; with no ids it is the only row and shows zeros.
        listDue.Items.Add("Grand Total")
        listDue.Items(pc).BackColor = System.Drawing.Color.LightSkyBlue
        listDue.Items(pc).SubItems.Add("-")
        listDue.Items(pc).SubItems.Add("-")
        listDue.Items(pc).SubItems.Add("-")
        listDue.Items(pc).SubItems.Add("-")
        ' Columns 5 to 11 line up with the summary rows: tp count, tq quantity, ag amount, ta zero
        ' column, adis net and tdisc discount.
        listDue.Items(pc).SubItems.Add(CStr(tp))
        listDue.Items(pc).SubItems.Add(CStr(tq))
        listDue.Items(pc).SubItems.Add("-")
        listDue.Items(pc).SubItems.Add(CStr(ag))
        listDue.Items(pc).SubItems.Add(CStr(ta))
        listDue.Items(pc).SubItems.Add(CStr(adis))
        listDue.Items(pc).SubItems.Add(CStr(tdisc))
    End Function

End Class
