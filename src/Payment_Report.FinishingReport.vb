' Builds a payment report for one finishing type in the listDue list view, read from MySQL. The
' table to read comes from finishingtype, chosen by the type in cmbId. Dates in that table inside
' the Datfrom–Datto range are sorted. They are then expanded into every (date, challan, length)
' combination. For each contractor id, the rows of each combination become one detail line with
' quantity, amount, net after penalty and a one-percent share, followed by a per-id total line. A
' summary section then repeats those totals and ends with a grand total, while the column layout
' stays the same across detail, total and grand-total rows.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_Report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs its queries on con, which must already be open with no reader left on it. It opens and
    ''' closes con1 around each street lookup, so con1 must be closed when this is called. Nothing
    ''' is returned; all output goes into listDue.
    ''' </summary>
    Function fin_data()
        Dim dr5 As MySqlDataReader
        Dim unitCode As String
        listDue.Items.Clear()
        Dim cnt As Integer
        Dim cmd, cmd4, cmd5 As MySqlCommand
        Dim dr, dr4 As MySqlDataReader
        Dim aa As Integer = 0
        Dim ab, dd As Integer
        Dim areaUnit, counr As String
        Dim counr3 As Integer
        Dim pen As Double
        Dim GrandqtyT As Decimal
        Dim cutamt As Decimal
        Dim Ctin As Integer
        Dim CAREAT1, CAREAT2, tdeduct, Crate1, ctin3 As Decimal
        Dim fintable As String

        Dim primQty1 As New List(Of Integer)
        Dim primarea1 As New List(Of Integer)
        Dim primCarea1 As New List(Of Decimal)
        Dim chlnidf As New List(Of String)
        Dim uniid As New List(Of String)
        Dim primarea2 As New List(Of Decimal)
        Dim primroundoff3 As New List(Of Decimal)
        Dim primQty2 As New List(Of Decimal)
        Dim primCarea2 As New List(Of Decimal)

        Dim dateF As New List(Of String)
        Dim rdatF As New List(Of String)
        Dim challanF As New List(Of String)
        Dim tdatlen As New List(Of String)
        Dim tdatid As New List(Of String)
        Dim tchallan As New List(Of String)

        ctin3 = 0
        aa = 0
        cnt = 0
        CAREAT1 = 0
        Crate1 = 0
        CAREAT2 = 0
        tdeduct = 0
        Ctin = 0
        Dim flagmainc As Boolean = False

        fintable = ""
        Dim query, findfin, query5 As String
        ' The stored table name gets the prefix "finishing" to form the table read below; if
        ' several rows match, the last one read wins.
        findfin = "select tablename from finishingtype where finishingname=@finishingname"
        cmd = New MySqlCommand(findfin, con)
        cmd.Parameters.AddWithValue("@finishingname", cmbId.Text)
        dr = cmd.ExecuteReader
        Do While dr.Read
            fintable = "finishing" + dr.GetString(0)
        Loop
        dr.Close()

        cmd4 = New MySqlCommand
        cmd5 = New MySqlCommand

        ' The table name is concatenated into the SQL, so it cannot be a parameter; only the
        ' filter values below are parameterised.
        query = "select distinct(rdat) from " + fintable + ""

        cmd4 = New MySqlCommand(query, con)
        dr4 = cmd4.ExecuteReader

        Do While dr4.Read
            ' A date is kept only when CheckGreaterMonth holds both from the start date to it and
            ' from it to the end date.
            If CheckGreaterMonth(Datfrom.Text, dr4.GetValue(0)) And _
                CheckGreaterMonth(dr4.GetValue(0), Datto.Text) Then
                dateF.Add(dr4.GetString(0))
            End If

        Loop
        dr4.Close()

        'sort date
        Dim datevar2 As String
        ' Bubble sort: adjacent dates swap whenever CheckGreaterMonth(previous, next) is false, so
        ' the final order is whatever CheckGreaterMonth treats as ascending.
        For aa = 1 To dateF.Count - 1
            For dd = 1 To dateF.Count - aa

                If CheckGreaterMonth(dateF(dd - 1), dateF(dd)) Then

                Else
                    datevar2 = dateF(dd)
                    dateF(dd) = dateF(dd - 1)
                    dateF(dd - 1) = datevar2
                End If

            Next
        Next
        ' aa was the outer sort counter and is reused below as the index of the next list item, so
        ' it must start again at 0, the list having been cleared at the start.
        aa = 0
        dd = 0

        For dd = 0 To dateF.Count - 1

            ' challanF and rdatF grow in step, one entry per (date, challan) pair, with challans
            ' in ascending order within each date.
            query = "select distinct(challan) from " + fintable + " where  rdat=@rdat order by challan"

            cmd4 = New MySqlCommand(query, con)
            cmd4.Parameters.AddWithValue("@rdat", dateF(dd))
            dr4 = cmd4.ExecuteReader

            Do While dr4.Read
                challanF.Add(dr4.GetString(0))
                rdatF.Add(dateF(dd))
            Loop
            dr4.Close()

        Next
        ' dateF is emptied and refilled next, in step with tdatlen and tchallan, so that index dd
        ' names one (date, challan, length) triple.
        dateF.Clear()
        For dd = 0 To rdatF.Count - 1
            ' All five branches build the same query text, so the finishing type does not change
            ' this lookup.
            If cmbId.Text = "BINDING" Then
                query = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "
            ElseIf cmbId.Text = "KHATTI" Then
                query = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "
            ElseIf cmbId.Text = "THOKAI" Then
                query = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "
            ElseIf cmbId.Text = "REPAIR" Then
                query = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan "
            Else
                query = "select distinct(len1) from " + fintable + " where  rdat=@rdat and challan=@challan"
            End If
            cmd4 = New MySqlCommand(query, con)
            cmd4.Parameters.AddWithValue("@rdat", rdatF(dd))
            cmd4.Parameters.AddWithValue("@challan", challanF(dd))
            dr4 = cmd4.ExecuteReader
            Do While dr4.Read
                tdatlen.Add(dr4.GetString(0))
                tchallan.Add(challanF(dd))
                dateF.Add(rdatF(dd))
            Loop
            dr4.Close()
        Next

        ' An empty contractor box means every id in the table, in ascending order; otherwise only
        ' the chosen id. The @id parameter is added in both cases and has no effect when the query
        ' has no placeholder.
        If cmbnam.Text = "" Then
            query = "select distinct(id) from " + fintable + " order by id"
        Else
            query = "select distinct(id) from " + fintable + " where id= @id"
        End If
        cmd4 = New MySqlCommand(query, con)
        cmd4.Parameters.AddWithValue("@id", cmbnam.Text)
        dr4 = cmd4.ExecuteReader
        Do While dr4.Read
            uniid.Add(dr4.GetString(0))
        Loop
        dr4.Close()

        challanF.Clear()
        chlnidf.Clear()
        tdatid.Clear()
        rdatF.Clear()

        ' Every id is tried against every triple, and triples with no rows for that id add no
        ' line. An id with no rows at all gets no total and no summary entry.
        For ab = 0 To uniid.Count - 1
            For dd = 0 To dateF.Count - 1
                flagmainc = False
                counr3 = 0
                pen = 0
                If cmbId.Text = "BINDING" Then
                    query = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                ElseIf cmbId.Text = "KHATTI" Then
                    query = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                ElseIf cmbId.Text = "THOKAI" Then
                    query = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                ElseIf cmbId.Text = "REPAIR" Then
                    query = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                Else
                    query = "select * from " + fintable + " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"
                End If
                cmd4 = New MySqlCommand(query, con)
                cmd4.Parameters.AddWithValue("@id", uniid(ab))
                cmd4.Parameters.AddWithValue("@challan", tchallan(dd))
                cmd4.Parameters.AddWithValue("@len1", tdatlen(dd))
                cmd4.Parameters.AddWithValue("@rdat", dateF(dd))
                dr4 = cmd4.ExecuteReader
                Try
                ' counr3 counts the rows for this contractor, challan, length and date. It is the
                ' piece count shown and is multiplied into every amount. pen adds up their penalties.
                Do While dr4.Read
                    flagmainc = True
                    counr3 = counr3 + 1
                    pen = pen + CDbl(dr4.GetString(15))
                Loop
                counr = ""
                If flagmainc = True Then
                    ' Detail line layout by subitem index: 0 column 14, 1 id, 2 street, 3 column
                    ' 7, 4 length, 5 piece count, 6 area or quantity, 7 rate, 8 amount, 9
                    ' deduction, 10 net, 11 one-percent share. Totals and the fields read back
                    ' below depend on these positions.
                    listDue.Items.Add(dr4.GetString(14))
                    listDue.Items(aa).SubItems.Add(uniid(ab))
                    Try
                        ' The street is read over con1 because dr4 still holds con open. Any
                        ' failure there still adds "--", so the street keeps column 2.
                        con1.Open()
                        query5 = "select distinct(street) from finisher where fid=@fid"
                        cmd5 = New MySqlCommand(query5, con1)
                        cmd5.Parameters.AddWithValue("@fid", uniid(ab))
                        dr5 = cmd5.ExecuteReader
                        If dr5.Read Then
                            listDue.Items(aa).SubItems.Add(dr5.GetString(0))
                        Else
                            listDue.Items(aa).SubItems.Add("--")
                        End If
                        dr5.Close()
                        con1.Close()
                    Catch ex As Exception
                        listDue.Items(aa).SubItems.Add("--")
                        If dr5 IsNot Nothing Then dr5.Close()
                        con1.Close()
                    End Try
                    listDue.Items(aa).SubItems.Add(dr4.GetString(7))
                    counr = dr4.GetString(2)
                    Try
                        listDue.Items(aa).SubItems.Add(tdatlen(dd))
                        listDue.Items(aa).SubItems.Add(counr3)
                        If cmbId.Text = "BINDING" Then
                            ' For the four fixed types, column 11 times the piece count is the
                            ' quantity, e.g. 2 × 3 = 6.
                            listDue.Items(aa).SubItems.Add(dr4.GetString(11) * counr3)
                        ElseIf cmbId.Text = "KHATTI" Then
                            listDue.Items(aa).SubItems.Add(dr4.GetString(11) * counr3)
                        ElseIf cmbId.Text = "THOKAI" Then
                            listDue.Items(aa).SubItems.Add(dr4.GetString(11) * counr3)
                        ElseIf cmbId.Text = "REPAIR" Then
                            listDue.Items(aa).SubItems.Add(dr4.GetString(11) * counr3)
                        Else
                            Try
                                ' A failed read is swallowed, so unitCode keeps the value it had
                                ' for the previous line.
                                unitCode = dr4.GetString(4)
                                unitCode = Trim(unitCode)
                            Catch ex As Exception
                            End Try
                            ' Each unit letter selects the unit passed to calculateArea, and the
                            ' area used afterwards is read from CAREA; any other letter falls back
                            ' to yards.
                            If unitCode = "M" Then
                                Call calculateArea(tdatlen(dd), "Meter")
                                areaUnit = "Sq.Mtr"
                            ElseIf unitCode = "F" Then
                                Call calculateArea(tdatlen(dd), "Feet")
                                areaUnit = "Sq.Ft"
                            ElseIf unitCode = "Y" Then
                                Call calculateArea(tdatlen(dd), "Yard")
                                areaUnit = "Sq.Yrd"
                            ElseIf unitCode = "I" Then
                                Call calculateArea(tdatlen(dd), "Inch")
                                areaUnit = "Sq.Inch"
                            ElseIf unitCode = "P" Then
                                Call calculateArea(tdatlen(dd), "Piece")
                                areaUnit = "Piece"
                            Else
                                Call calculateArea(tdatlen(dd), "Yard")
                                areaUnit = "Sq.Yrd"
                            End If
                            ' Converts to square metres through square yards, with 0.836 as the
                            ' square metres in one square yard, e.g. 18 Sq.Ft → 18 / 9 = 2 Sq.Yrd
                            ' → 1.672 Sq.Mtr. Piece counts are left unchanged.
                            If ChkalMtr.Checked Then
                                If areaUnit = "Sq.Mtr" Then
                                    CAREA = Format(CAREA, "0.00")
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Sq.Ft" Then
                                    CAREA = Format(CAREA, "0.00") / 9 * 0.836
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Sq.Inch" Then
                                    CAREA = Format(CAREA, "0.00") / 1296 * 0.836
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Sq.Yrd" Then
                                    CAREA = Format(CAREA, "0.00") * 0.836
                                    areaUnit = "Sq.Mtr"
                                ElseIf areaUnit = "Piece" Then
                                    CAREA = Format(CAREA, "0.00")
                                    areaUnit = "Piece"
                                Else
                                    CAREA = Format(CAREA, "0.00")
                                    areaUnit = "Sq.Mtr"
                                End If
                            End If
                            ' Converts to square yards, using 1.196 for metres. If both boxes are
                            ' ticked, the metre step above runs first and this step turns the
                            ' metres back into yards, e.g. 2 Sq.Yrd → 1.672 → 1.999712, which
                            ' rounds to 2.00.
                            If chkalYd.Checked Then
                                If areaUnit = "Sq.Mtr" Then
                                    CAREA = Format(CAREA, "0.00") * 1.196
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Sq.Ft" Then
                                    CAREA = Format(CAREA, "0.00") / 9
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Sq.Inch" Then
                                    CAREA = Format(CAREA, "0.00") / 1296
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Sq.Yrd" Then
                                    CAREA = Format(CAREA, "0.00")
                                    areaUnit = "Sq.Yrd"
                                ElseIf areaUnit = "Piece" Then
                                    CAREA = Format(CAREA, "0.00")
                                    areaUnit = "Piece"
                                Else
                                    CAREA = Format(CAREA, "0.00")
                                    areaUnit = "Sq.Yrd"
                                End If
                            End If
                            ' The per-piece area is rounded to two decimals before it is
                            ' multiplied, e.g. 1.999712 → 2.00, and with 3 pieces the line shows
                            ' "6.00  Sq.Yrd".
                            CAREA = Format(CAREA, "0.00")
                            listDue.Items(aa).SubItems.Add(Format((CAREA * counr3), "0.00") + "  " + areaUnit)

                        End If
                    Catch
                        ' If anything above failed, only the missing length and count cells are
                        ' added, and the area becomes 0, so the rate still lands in column 7.
                        If listDue.Items(aa).SubItems.Count < 5 Then listDue.Items(aa).SubItems.Add(tdatlen(dd))
                        If listDue.Items(aa).SubItems.Count < 6 Then listDue.Items(aa).SubItems.Add(counr3)
                        listDue.Items(aa).SubItems.Add(0)
                    End Try

                    ' Column 12 is the rate that every amount below is multiplied by.
                    listDue.Items(aa).SubItems.Add(dr4.GetString(12))
                    If cmbId.Text = "BINDING" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3)
                    ElseIf cmbId.Text = "KHATTI" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3)
                    ElseIf cmbId.Text = "THOKAI" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3)
                    ElseIf cmbId.Text = "REPAIR" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3)
                    Else
                        ' Amount is quantity per piece × rate × pieces, e.g. 2 × 50 × 3 = 300;
                        ' other types use the rounded area in place of column 11.
                        listDue.Items(aa).SubItems.Add(CAREA * counr3 * dr4.GetString(12))
                    End If
                    ' The deduction column is always "0" here, yet it is still summed into
                    ' tdeduct.
                    listDue.Items(aa).SubItems.Add("0")
                    If cmbId.Text = "BINDING" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3 - pen)
                    ElseIf cmbId.Text = "KHATTI" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3 - pen)
                    ElseIf cmbId.Text = "THOKAI" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3 - pen)
                    ElseIf cmbId.Text = "REPAIR" Then
                        listDue.Items(aa).SubItems.Add(dr4.GetString(11) * dr4.GetString(12) * counr3 - pen)
                    Else
                        ' Net is the amount less the summed penalties, e.g. 300 − 20 = 280.
                        listDue.Items(aa).SubItems.Add((CAREA * dr4.GetString(12) * counr3 - pen))
                    End If

                    cutamt = "0"
                    If cmbId.Text = "BINDING" Then
                        cutamt = Format(dr4.GetString(11) * dr4.GetString(12) * counr3, "0.00")
                    ElseIf cmbId.Text = "KHATTI" Then
                        cutamt = Format(dr4.GetString(11) * dr4.GetString(12) * counr3, "0.00")
                    ElseIf cmbId.Text = "THOKAI" Then
                        cutamt = Format(dr4.GetString(11) * dr4.GetString(12) * counr3, "0.00")
                    ElseIf cmbId.Text = "REPAIR" Then
                        cutamt = Format(dr4.GetString(11) * dr4.GetString(12) * counr3, "0.00")
                    Else
                        cutamt = Format(CAREA * counr3 * dr4.GetString(12), "0.00")
                    End If
                    ' The amount is rounded to two decimals and one percent of it is kept, e.g.
                    ' 300 → 3.00.
                    cutamt = Format((cutamt * 1) / 100, "0.00")
                    listDue.Items(aa).SubItems.Add(cutamt)
                    If cmbId.Text = "BINDING" Then
                        ' CAREAT1 sums quantity or area × pieces per id, rounded per line.
                        CAREAT1 = CAREAT1 + Format((dr4.GetString(11) * counr3), "0.00")
                    ElseIf cmbId.Text = "KHATTI" Then
                        CAREAT1 = CAREAT1 + Format((dr4.GetString(11) * counr3), "0.00")
                    ElseIf cmbId.Text = "THOKAI" Then
                        CAREAT1 = CAREAT1 + Format((dr4.GetString(11) * counr3), "0.00")
                    ElseIf cmbId.Text = "REPAIR" Then
                        CAREAT1 = CAREAT1 + Format((dr4.GetString(11) * counr3), "0.00")
                    Else
                        CAREAT1 = CAREAT1 + Format((CAREA * counr3), "0.00")
                    End If

                    ' These totals are read back from the cell text just written, so they depend
                    ' on the index map above and on the text converting to a number. Column 10 is
                    ' net, 8 amount, 9 deduction, 5 pieces and 11 the one-percent share.
                    Crate1 = Crate1 + listDue.Items(aa).SubItems(10).Text
                    Try
                        CAREAT2 = CAREAT2 + listDue.Items(aa).SubItems(8).Text
                    Catch ex As Exception
                    End Try
                    tdeduct = tdeduct + listDue.Items(aa).SubItems(9).Text
                    Ctin = Ctin + listDue.Items(aa).SubItems(5).Text
                    ctin3 = ctin3 + listDue.Items(aa).SubItems(11).Text
                    ' aa moves to the next list index; cnt counts detail lines for the current id.
                    aa = aa + 1
                    cnt = cnt + 1
                End If
                Finally
                dr4.Close()
                End Try
            Next

            ' The per-id total line puts each sum in the same column as the detail values it adds
            ' up, and shows the line count where the id would be.
            If cnt > 0 Then
                listDue.Items.Add("Total.")
                listDue.Items(aa).BackColor = Color.LightSkyBlue
                listDue.Items(aa).SubItems.Add(cnt & "  Items")
                listDue.Items(aa).SubItems.Add("-")
                listDue.Items(aa).SubItems.Add("-")
                listDue.Items(aa).SubItems.Add("-")
                listDue.Items(aa).SubItems.Add(Ctin)
                listDue.Items(aa).SubItems.Add(CAREAT1)
                listDue.Items(aa).SubItems.Add("-")
                listDue.Items(aa).SubItems.Add(CAREAT2)
                listDue.Items(aa).SubItems.Add(tdeduct)
                listDue.Items(aa).SubItems.Add(Crate1)
                listDue.Items(aa).SubItems.Add(ctin3)
                ' The eight summary lists grow together, one entry per id that had rows, so index
                ' dd later reads them all for the same id.
                primQty1.Add(cnt)
                primarea1.Add(Ctin)
                primCarea1.Add(CAREAT1)
                chlnidf.Add(uniid(ab))
                primarea2.Add(CAREAT2)
                primroundoff3.Add(Crate1)
                primQty2.Add(tdeduct)
                primCarea2.Add(ctin3)
                ' Sums are cleared so the next id starts from zero.
                cnt = 0
                CAREAT1 = 0
                Crate1 = 0
                ctin3 = 0
                CAREAT2 = 0
                tdeduct = 0
                Ctin = 0
                CAREAT2 = 0
                aa = aa + 1
            End If

        Next
        ' A heading line with blank cells separates the detail part from the per-id summary.
        listDue.Items.Add("Summery")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        listDue.Items(aa).SubItems.Add("")
        aa = aa + 1
        cnt = 0
        CAREAT1 = 0
        Crate1 = 0
        ctin3 = 0
        CAREAT2 = 0
        tdeduct = 0
        Ctin = 0
        CAREAT2 = 0
        GrandqtyT = 0
        ' Each summary line repeats one id's totals from the stored lists, with the street looked
        ' up again over con1 and "--" on any failure.
        For dd = 0 To primCarea2.Count - 1
            listDue.Items.Add("Total.")
            listDue.Items(aa).BackColor = Color.LightGreen
            listDue.Items(aa).SubItems.Add(chlnidf(dd))
            Try
                con1.Open()
                query5 = "select distinct(street) from finisher where fid=@fid"
                cmd5 = New MySqlCommand(query5, con1)
                cmd5.Parameters.AddWithValue("@fid", chlnidf(dd))
                dr5 = cmd5.ExecuteReader
                If dr5.Read Then
                    listDue.Items(aa).SubItems.Add(dr5.GetString(0))
                Else
                    listDue.Items(aa).SubItems.Add("--")
                End If
                dr5.Close()
                con1.Close()
            Catch ex As Exception
                listDue.Items(aa).SubItems.Add("--")
                If dr5 IsNot Nothing Then dr5.Close()
                con1.Close()
            End Try

            listDue.Items(aa).SubItems.Add("-")
            listDue.Items(aa).SubItems.Add("-")
            listDue.Items(aa).SubItems.Add(primarea1(dd))
            listDue.Items(aa).SubItems.Add(primCarea1(dd))
            listDue.Items(aa).SubItems.Add("-")
            listDue.Items(aa).SubItems.Add(primarea2(dd))
            listDue.Items(aa).SubItems.Add(primQty2(dd))
            listDue.Items(aa).SubItems.Add(primroundoff3(dd))
            listDue.Items(aa).SubItems.Add(primCarea2(dd))
            aa = aa + 1
            cnt = cnt + primarea1(dd)
            ' GrandqtyT adds up detail line counts, while cnt now adds up pieces.
            GrandqtyT = GrandqtyT + primQty1(dd)
            CAREAT1 = CAREAT1 + primCarea1(dd)
            Crate1 = Crate1 + primarea2(dd)
            ctin3 = ctin3 + primroundoff3(dd)
            tdeduct = tdeduct + primQty2(dd)
            CAREAT2 = CAREAT2 + primCarea2(dd)
        Next

        ' In the grand total, the detail line count goes in subitem 2, not in subitem 1 as in the
        ' per-id total lines.
        listDue.Items.Add("Grand Total")
        listDue.Items(aa).BackColor = Color.LightSkyBlue
        listDue.Items(aa).SubItems.Add("-")
        listDue.Items(aa).SubItems.Add(GrandqtyT & "  Items")
        listDue.Items(aa).SubItems.Add("-")
        listDue.Items(aa).SubItems.Add("-")
        ' The accumulators change meaning here: cnt holds pieces, Crate1 the amount, ctin3 the net
        ' and CAREAT2 the one-percent share, matching the summary column each was summed from.
        listDue.Items(aa).SubItems.Add(cnt)
        listDue.Items(aa).SubItems.Add(CAREAT1)
        listDue.Items(aa).SubItems.Add("-")
        listDue.Items(aa).SubItems.Add(Crate1)
        listDue.Items(aa).SubItems.Add(tdeduct)
        listDue.Items(aa).SubItems.Add(ctin3)
        listDue.Items(aa).SubItems.Add(CAREAT2)

    End Function

End Class
