' Builds a size-by-size stock summary from MySQL tables and shows it in ReportViewer1. A first
' query collects the distinct sizes, narrowed by the grade in cmbgrade and the size in ComboBox1.
' For each size the code counts finishedstock rows and values them from purchase, with
' purchasebranch as a fallback. It also totals packingdetail quantities and values, purchase_ret
' rows and purchasebranch rows, limited to the datefrom–dateto range when chk_date is ticked.
' Nested readers run on separate connections (con, con1 to con6), because a MySqlConnection serves
' one open reader at a time, so every Open is paired with a Close before that connection is
' reused. Shared fields such as cAREA, penlty, retqnt, retamt, btqnt and btamt carry totals
' between the steps of one size before it is written as a StockSummeryClass row.
Imports MySql.Data.MySqlClient

Partial Public Class StockSummery
    Inherits Form

    ''' <summary>
    ''' Declared As Function without a return type or Return statement, so a caller gets Nothing;
    ''' the useful result is the list bound to BindingSource at the end. It reads ComboBox1,
    ''' cmbgrade, chk_date, datefrom, dateto and chkAllStock. The connection con must already be
    ''' open, because commands run on it without opening it, while con1 to con6 must be closed on
    ''' entry, because each is opened here.
    ''' </summary>
    Function load_Data_SizeWise()

        ' Clears the viewer before the list is rebuilt, so a failure part-way leaves no stale rows
        ' on screen until the refresh at the end.
        ReportViewer1.Clear()
        Dim cmd, cmd1, cmd2, cmd3, cmd4, cmd5 As MySqlCommand
        Dim dr, dr1, dr2, dr3, dr5, dr6, dr7, dr8 As MySqlDataReader
        Dim dtFrom, dtTo, Query, Query1, Query2, Query4, Query5, sqlquery, fwdate1, year_check, tr_itm, p_unitIn As String
        Dim qnty As Integer = 0
        Dim StockSummeryList As New List(Of StockSummeryClass)
        Dim grade_list As New List(Of String)
        Dim design_list As New List(Of String)
        '-------- Get Current Year & Month --------'
        dtFrom = "01/04/" + Format(Date.Today, "yyyy")
        dtTo = "1/4/" + Format(Date.Today, "yyyy")
        ' dtFrom is "01/04/" followed by the current year, or by the previous year when the month
        ' number is below 4. For example, month 3 makes cyear one less than this year. dtFrom is
        ' the lower bound handed to CheckGreaterMonth when chk_date is unticked.
        Dim cmonth As Integer = CInt(Format(Date.Today, "MM"))
        Dim cyear As Integer

        If (cmonth < 4) Then
            cyear = CInt(Format(Date.Today, "yyyy"))
            cyear = cyear - 1
            dtFrom = "01/04/" + CStr(cyear)
            dtTo = "1/4/" + CStr(cyear)
        End If

        Dim i, print_row, iiii As Integer
        i = 0
        print_row = 0
        iiii = 0
        ' Chooses the size-list query from the two filters. With no filter every size is listed;
        ' with a grade alone, the sizes of that grade; with grade and size, at most that one size.
        ' Both parameters are added below whichever text is chosen.
        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
            Query1 = "select distinct(siz) from finishedstock order by siz "
        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
            Query1 = "select distinct(siz) from finishedstock where quality =@quality and siz =@siz order by siz "
        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
            Query1 = "select distinct(siz) from finishedstock where quality =@quality order by siz "
        End If
        ' If the query fails, the exception is dropped and grade_list keeps whatever sizes were
        ' read before the failure, possibly none. With none, the For loop runs zero times and an
        ' empty list is bound to the report.
        Try
            cmd1 = New MySqlCommand(Query1, con)
            cmd1.Parameters.AddWithValue("@quality", cmbgrade.Text)
            cmd1.Parameters.AddWithValue("@siz", ComboBox1.Text)
            dr1 = cmd1.ExecuteReader
            '-- Insert Value In List
            grade_list.Clear()
            design_list.Clear()
            While dr1.Read
                ' grade_list holds the distinct siz values, one per report row, sorted by siz.
                ' The same value becomes ds.Qlty further down.
                grade_list.Add(dr1.GetString(0))
            End While
            ' Closing dr1 frees con for the per-size reader dr3 below, which runs on the same
            ' connection.
            dr1.Close()
        Catch ex As Exception

        End Try

        ' Decimal totals for one size. price and main_stock_val hold the finished stock value,
        ' tr_val the packed value, and retamty and btamty copies of retamt and btamt. tamt is one
        ' more amount subtracted in StockVal.
        Dim price, dtarea, tamt, retamty, btamty, tr_val, c_area, csal_st_py, pplus, main_stock_val, tr_price, B_amt As Decimal
        Dim ns, total_prev_count, sum, retqnty, btqnty, op_stock, purqnty, saleqnty, prodqnty, bbtqnty As Integer
        Dim ds As StockSummeryClass

        ' Zeroed once before the loop; most are zeroed again at the top of the size body or after
        ' the row is added, so one size's totals are not carried into the next.
        retamty = 0
        dtarea = 0
        tamt = 0
        retqnty = 0
        btamty = 0
        btqnty = 0
        ' year_check holds the text of a Boolean, "False" or "True". The later `year_check <>
        ' True` tests let VB convert between the two, so only "True" counts as a row found.
        year_check = CStr(False)
        op_stock = 0
        purqnty = 0
        saleqnty = 0
        tr_val = 0
        c_area = 0
        csal_st_py = 0
        prodqnty = 0
        bbtqnty = 0
        pplus = 0
        price = 0
        main_stock_val = 0
        ns = 0
        total_prev_count = 0
        sum = 0
        tr_price = 0

        ' One pass per size in grade_list. With both filters set, the inner query matches on
        ' ComboBox1.Text instead of grade_list(i); since the first query then returned at most
        ' that size, the two agree.
        For i = 0 To grade_list.Count - 1
            If (ComboBox1.Text = "" And cmbgrade.Text = "") Then
                Query = "select distinct(siz) from finishedstock where siz =@siz order by siz "
            ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                Query = "select distinct(siz) from finishedstock where quality =@quality and siz =@combosiz order by siz "
            ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                Query = "select distinct(siz) from finishedstock where quality =@quality and siz =@siz order by siz "
            End If

            ' This command runs on con, and dr3 stays open for the whole size. Everything nested
            ' below therefore has to use con1 to con6.
            cmd3 = New MySqlCommand(Query, con)
            cmd3.Parameters.AddWithValue("@quality", cmbgrade.Text)
            cmd3.Parameters.AddWithValue("@siz", grade_list(i))
            cmd3.Parameters.AddWithValue("@combosiz", ComboBox1.Text)
            dr3 = cmd3.ExecuteReader

            ' An exception anywhere inside the size ends up in the Catch at the end of this block.
            ' It closes dr3, and the For loop moves to the next size without adding a row for the
            ' failing one.
            Try
                ' The inner query selects one distinct size filtered to a single value, so this
                ' body normally runs at most once per size.
                While dr3.Read

                    ' Per-size accumulators are reset here; the rest are reset after the row is
                    ' added at the end of this body.
                    tr_itm = ""
                    tr_price = 0
                    ns = 0
                    retqnty = 0
                    retamty = 0
                    sum = 0
                    total_prev_count = 0
                    main_stock_val = 0
                    penlty = 0
                    price = 0

                    ' con1 is opened once per size and must be closed before the
                    ' packing-date lookup reopens it. Calling Open on a connection that is
                    ' already open throws.
                    con1.Open()
                    If (ComboBox1.Text = "" And cmbgrade.Text = "") Then
                        Query = "select * from finishedstock where siz =@siz order by siz "
                    ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                        Query = "select * from finishedstock where quality =@quality and siz =@combosiz order by siz "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        Query = "select * from finishedstock where quality =@quality and siz =@siz order by siz "
                    End If
                    ' cmd3 is reassigned to a new command on con1. The reader dr3 belongs to the
                    ' earlier command object on con and keeps reading independently.
                    cmd3 = New MySqlCommand(Query, con1)
                    cmd3.Parameters.AddWithValue("@quality", cmbgrade.Text)
                    cmd3.Parameters.AddWithValue("@siz", dr3.GetString(0))
                    cmd3.Parameters.AddWithValue("@combosiz", ComboBox1.Text)
                    dr5 = cmd3.ExecuteReader

                    While dr5.Read
                        ' Sorts each finishedstock row of the size into one of two counters: rows
                        ' whose column 0 equals OPNSTK go to ns, and the rest go to
                        ' total_prev_count. Ticked, a row counts only when CheckGreaterMonth holds
                        ' for (datefrom, column 11) and for (column 11, dateto). Unticked, it
                        ' needs only CheckGreaterMonth(dtFrom, column 11). VB's And evaluates both
                        ' calls every time.
                        If (chk_date.Checked) Then
                            If (CheckGreaterMonth(datefrom.Text, CStr(dr5.GetValue(11))) And CheckGreaterMonth(CStr(dr5.GetValue(11)), dateto.Text)) Then
                                If (dr5.GetString(0) = OPNSTK Or dr5.GetString(0) = OPNSTK) Then
                                    ns = ns + 1
                                Else
                                    total_prev_count = total_prev_count + 1
                                End If

                            End If
                        Else
                            If (CheckGreaterMonth(dtFrom, dr5.GetString(11))) Then
                                If (dr5.GetString(0) = OPNSTK Or dr5.GetString(0) = OPNSTK) Then
                                    ns = ns + 1
                                Else
                                    total_prev_count = total_prev_count + 1
                                End If

                            End If
                        End If

                        ' The valuation below runs for every finishedstock row, whether or not it
                        ' was counted above. It is filtered by date only when chk_date is ticked.
                        Dim p_wid As Decimal = 0
                        ' con5 is opened and closed once per finishedstock row. Its reader dr6 is
                        ' closed at the end of this row's body so the next row can open con5
                        ' again.
                        con5.Open()
                        ' Re-reads finishedstock rows that share this row's column 1 and column 12
                        ' values as baleno and tno, and values each match. Duplicates multiply:
                        ' two rows with the same pair each find two matches, so four valuations go
                        ' into price.
                        Query2 = "select * from finishedstock where baleno =@baleno and tno =@tno"
                        cmd5 = New MySqlCommand(Query2, con5)
                        cmd5.Parameters.AddWithValue("@baleno", dr5.GetString(1))
                        cmd5.Parameters.AddWithValue("@tno", dr5.GetString(12))
                        dr6 = cmd5.ExecuteReader

                        ' Each matching row is looked up in purchase by its baleno (column 1) and
                        ' its column 12 as sno, on con3.
                        While dr6.Read
                            con3.Open()
                            sqlquery = "select * from purchase where baleno=@baleno and sno =@sno"
                            cmd = New MySqlCommand(sqlquery, con3)
                            cmd.Parameters.AddWithValue("@baleno", dr6.GetString(1))
                            cmd.Parameters.AddWithValue("@sno", dr6.GetValue(12))
                            dr = cmd.ExecuteReader
                            ' Resetting to "False" before the purchase read means the
                            ' purchasebranch lookup below runs only when no purchase row was
                            ' valued. A purchase row skipped by the date test also leaves "False",
                            ' but the branch block applies the same test to the same dr6 row and
                            ' skips too.
                            year_check = CStr(False)
                            While dr.Read

                                ' The date test reads dr6 column 11, not the purchase row. For one
                                ' dr6 row, every purchase row is therefore valued, or every one
                                ' skipped.
                                If (chk_date.Checked) Then
                                    If (CheckGreaterMonth(datefrom.Text, dr6.GetString(11)) And CheckGreaterMonth(dr6.GetString(11), dateto.Text)) Then
                                    Else
                                        ' Jumps to the label at the end of the loop body, so the
                                        ' row adds nothing and the next purchase row is read.
                                        GoTo JUMPED
                                    End If

                                End If
                                cAREA = 0
                                p_wid = 0
                                ' Column 10 holds a unit code. After Trim, M, F, I, Y and P become
                                ' Meter, Feet, Inch, Yard and Piece; any other value reaches
                                ' calculateArea unchanged. The same mapping is copied into every
                                ' valuation block below, so a new code must be added to each copy.
                                p_unitIn = dr.GetString(10)
                                p_unitIn = p_unitIn.Trim

                                If (p_unitIn = "M") Then
                                    p_unitIn = "Meter"
                                ElseIf (p_unitIn = "F") Then
                                    p_unitIn = "Feet"
                                ElseIf (p_unitIn = "I") Then
                                    p_unitIn = "Inch"
                                ElseIf (p_unitIn = "Y") Then
                                    p_unitIn = "Yard"
                                ElseIf (p_unitIn = "P") Then
                                    p_unitIn = "Piece"

                                End If
                                ' calculateArea receives column 7 and the expanded unit. Nothing
                                ' is taken from the call itself: the code reads cAREA afterwards,
                                ' having zeroed it just before.
                                Call calculateArea(dr.GetString(7), p_unitIn)
                                p_wid = CDec(dr.GetValue(9))
                                penlty = CDec(dr.GetValue(11))
                                ' Worked example: cAREA 12 and column 9 equal to 50 give dtarea
                                ' 600. With column 11 equal to 20, price grows by 580.
                                dtarea = cAREA * p_wid

                                price = price + (dtarea - penlty)
                                ' main_stock_val follows price after every valued row, so once the
                                ' loops end it holds the whole size's finished stock value.
                                main_stock_val = price

                                ' tr_itm takes column 5 of each valued row in turn, so the last
                                ' one valued for the size ends up in ds.Design.
                                tr_itm = dr.GetString(5)
                                ' Marks that purchase supplied at least one valued row, which
                                ' suppresses the purchasebranch fallback for this dr6 row.
                                year_check = CStr(True)

JUMPED:
                            End While
                            ' Both are closed here so that con3 is free for the next dr6 row and
                            ' for later lookups that reopen it.
                            dr.Close()
                            con3.Close()

                            '-- Start For-Branch
                            If year_check <> True Then

                                ' Runs only when purchase gave no valued row. It prices the same
                                ' baleno and sno from purchasebranch with the identical date test
                                ' and formula, adding into the same price total.
                                con4.Open()
                                sqlquery = "select * from purchasebranch where baleno=@baleno and sno =@sno"
                                cmd = New MySqlCommand(sqlquery, con4)
                                cmd.Parameters.AddWithValue("@baleno", dr6.GetString(1))
                                cmd.Parameters.AddWithValue("@sno", dr6.GetValue(12))
                                dr = cmd.ExecuteReader

                                While dr.Read

                                    If (chk_date.Checked) Then
                                        If (CheckGreaterMonth(datefrom.Text, dr6.GetString(11)) And CheckGreaterMonth(dr6.GetString(11), dateto.Text)) Then
                                        Else
                                            ' Same role as the jump in the purchase block: the row
                                            ' is skipped and the next purchasebranch row is read.
                                            GoTo JUMPBRANCH
                                        End If

                                    End If
                                    cAREA = 0
                                    p_wid = 0

                                    p_unitIn = dr.GetString(10)
                                    p_unitIn = p_unitIn.Trim

                                    If (p_unitIn = "M") Then
                                        p_unitIn = "Meter"
                                    ElseIf (p_unitIn = "F") Then
                                        p_unitIn = "Feet"
                                    ElseIf (p_unitIn = "I") Then
                                        p_unitIn = "Inch"
                                    ElseIf (p_unitIn = "Y") Then
                                        p_unitIn = "Yard"
                                    ElseIf (p_unitIn = "P") Then
                                        p_unitIn = "Piece"

                                    End If
                                    Call calculateArea(dr.GetString(7), p_unitIn)
                                    p_wid = CDec(dr.GetValue(9))
                                    penlty = CDec(dr.GetValue(11))
                                    ' Same arithmetic as the purchase block. For example, cAREA 3,
                                    ' width 40 and column 11 equal to 10 add 110 to price.
                                    dtarea = cAREA * p_wid
                                    price = price + (dtarea - penlty)
                                    main_stock_val = price

                                    tr_itm = dr.GetString(5)

JUMPBRANCH:
                                End While
                                ' Closing con4 here is required, because the purchase_ret and
                                ' transfer steps later in this size open it again.
                                dr.Close()
                                con4.Close()
                            End If
                            ' -- End For-Branch

                        End While
                        ' Closes the per-row reader and connection before dr5 moves on; leaving
                        ' con5 open would make the next Open throw.
                        dr6.Close()
                        con5.Close()

                    End While
                    ' From here on, price and main_stock_val hold the size's finished stock value
                    ' and no longer change for this size.
                    dr5.Close()
                    con1.Close()

                    '----- Get Packing Value ---- '
                    con2.Open()
                    ' tr_val collects the valued area of packed pieces for this size. It becomes
                    ' csal_st_py, which is subtracted in StockVal.
                    tr_val = 0

                    ' packingdetail names its column "size" rather than "siz", and @siz comes from
                    ' dr3, the current size. The two filtered variants are the same text.
                    If (ComboBox1.Text = "" And cmbgrade.Text = "") Then
                        Query = "select * from packingdetail where size =@siz"
                    ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                        Query = "select * from packingdetail where quality =@quality and size =@siz order by size "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        Query = "select * from packingdetail where quality =@quality and size =@siz order by size "
                    End If

                    cmd3 = New MySqlCommand(Query, con2)
                    cmd3.Parameters.AddWithValue("@quality", cmbgrade.Text)
                    cmd3.Parameters.AddWithValue("@siz", dr3.GetString(0))
                    ' dr4 reads on con2, so the date lookup below can use con1 and the valuation
                    ' can use con3 while dr4 is open.
                    Dim dr4 As MySqlDataReader = cmd3.ExecuteReader

                    While dr4.Read
                        ' An empty fwdate1 means the packing row is skipped entirely. That happens
                        ' when no packinggeneral row matched, when the lookup threw, or, with
                        ' chk_date ticked, when no matching date fell in range.
                        fwdate1 = ""

                        Try
                            con1.Open()
                            ' The packingdetail row is joined to packinggeneral through its column
                            ' 14 used as PackingListNo.
                            sqlquery = "select packingdate from packinggeneral where PackingListNo=@listno"
                            cmd = New MySqlCommand(sqlquery, con1)
                            cmd.Parameters.AddWithValue("@listno", dr4.GetString(14))
                            dr = cmd.ExecuteReader
                            ' With several matching packinggeneral rows, the last one read wins;
                            ' when chk_date is ticked, that means the last one inside the range.
                            While dr.Read
                                If (chk_date.Checked) Then
                                    If (CheckGreaterMonth(datefrom.Text, dr.GetString(0)) And CheckGreaterMonth(dr.GetString(0), dateto.Text)) Then
                                        fwdate1 = dr.GetString(0)
                                    End If

                                Else
                                    fwdate1 = dr.GetString(0)

                                End If
                            End While
                            dr.Close()
                            con1.Close()
                        Catch ex As Exception
                            dr.Close()
                            con1.Close()
                        End Try

                        If fwdate1 <> "" Then
                            Dim p_wid As Decimal
                            p_wid = 0
                            If (chk_date.Checked) Then
                                ' The range test repeats the one applied when fwdate1 was set, so
                                ' a packing row outside the range adds neither quantity nor value.
                                If (CheckGreaterMonth(datefrom.Text, fwdate1) And CheckGreaterMonth(fwdate1, dateto.Text)) Then

                                    ' Column 7 is read as text. VB converts it to a number, adds
                                    ' it and stores the result back in the Integer sum, which
                                    ' later becomes SaleQnty. Text that is not a number throws,
                                    ' and since this is outside any inner Try, the whole size is
                                    ' dropped through the outer Catch.
                                    sum = sum + dr4.GetString(7)

                                    ' The packed piece is priced from purchase using packingdetail
                                    ' column 5 as baleno and column 15 as sno.
                                    con3.Open()
                                    sqlquery = "select * from purchase where baleno =@baleno and sno =@sno"
                                    cmd = New MySqlCommand(sqlquery, con3)
                                    cmd.Parameters.AddWithValue("@baleno", dr4.GetString(5))
                                    cmd.Parameters.AddWithValue("@sno", dr4.GetString(15))
                                    dr = cmd.ExecuteReader
                                    ' Finally closes dr and con3 even when a row fails, so con3
                                    ' can be opened for the fallback or for the next packing row.
                                    ' The exception is dropped, and tr_val keeps what was added
                                    ' before it.
                                    Try
                                        year_check = CStr(False)

                                        While dr.Read
                                            cAREA = 0
                                            c_area = 0
                                            p_wid = 0
                                            penlty = 0

                                            p_unitIn = dr.GetString(10)
                                            p_unitIn = p_unitIn.Trim

                                            If (p_unitIn = "M") Then
                                                p_unitIn = "Meter"
                                            ElseIf (p_unitIn = "F") Then
                                                p_unitIn = "Feet"
                                            ElseIf (p_unitIn = "I") Then
                                                p_unitIn = "Inch"
                                            ElseIf (p_unitIn = "Y") Then
                                                p_unitIn = "Yard"
                                            ElseIf (p_unitIn = "P") Then
                                                p_unitIn = "Piece"

                                            End If
                                            Call calculateArea(dr.GetString(7), p_unitIn)
                                            p_wid = CDec(dr.GetValue(9))
                                            penlty = CDec(dr.GetValue(11))
                                            c_area = cAREA * p_wid
                                            ' Worked example: cAREA 8 and width 25 give c_area
                                            ' 200. With column 11 equal to 15, tr_val grows by
                                            ' 185.
                                            tr_val = tr_val + (c_area - penlty)
                                            year_check = CStr(True)

                                        End While
                                        dr.Close()
                                        con3.Close()

                                    Catch ex As Exception
                                    Finally
                                        dr.Close()
                                        con3.Close()
                                    End Try

                                    ' Falls back to purchasebranch only when no purchase row was
                                    ' read for this packed piece. It reuses con3, which the
                                    ' Finally above has just closed.
                                    If year_check <> True Then
                                        con3.Open()
                                        sqlquery = "select * from purchasebranch where baleno =@baleno and sno =@sno"
                                        cmd = New MySqlCommand(sqlquery, con3)
                                        cmd.Parameters.AddWithValue("@baleno", dr4.GetString(5))
                                        cmd.Parameters.AddWithValue("@sno", dr4.GetString(15))
                                        dr = cmd.ExecuteReader
                                        Try
                                            While dr.Read
                                                cAREA = 0
                                                p_wid = 0
                                                c_area = 0
                                                penlty = 0

                                                p_unitIn = dr.GetString(10)
                                                p_unitIn = p_unitIn.Trim

                                                If (p_unitIn = "M") Then
                                                    p_unitIn = "Meter"
                                                ElseIf (p_unitIn = "F") Then
                                                    p_unitIn = "Feet"
                                                ElseIf (p_unitIn = "I") Then
                                                    p_unitIn = "Inch"
                                                ElseIf (p_unitIn = "Y") Then
                                                    p_unitIn = "Yard"
                                                ElseIf (p_unitIn = "P") Then
                                                    p_unitIn = "Piece"

                                                End If
                                                Call calculateArea(dr.GetString(7), p_unitIn)
                                                p_wid = CDec(dr.GetValue(9))
                                                penlty = CDec(dr.GetValue(11))
                                                c_area = cAREA * p_wid
                                                tr_val = tr_val + (c_area - penlty)

                                            End While
                                            dr.Close()
                                            con3.Close()

                                        Catch ex As Exception

                                        Finally
                                            dr.Close()
                                            con3.Close()
                                        End Try

                                    End If
                                End If

                            Else

                                ' Unticked path: the same quantity, purchase valuation and branch
                                ' fallback as above, without a second range test.
                                sum = sum + dr4.GetString(7)

                                con3.Open()
                                sqlquery = "select * from purchase where baleno =@baleno and sno =@sno"
                                cmd = New MySqlCommand(sqlquery, con3)
                                cmd.Parameters.AddWithValue("@baleno", dr4.GetString(5))
                                cmd.Parameters.AddWithValue("@sno", dr4.GetString(15))
                                dr = cmd.ExecuteReader
                                ' Reset before the read so that a piece with no purchase row
                                ' triggers the purchasebranch lookup below.
                                year_check = CStr(False)

                                Try

                                    While dr.Read
                                        p_wid = 0
                                        c_area = 0
                                        cAREA = 0
                                        penlty = 0

                                        p_unitIn = dr.GetString(10)
                                        p_unitIn = p_unitIn.Trim

                                        If (p_unitIn = "M") Then
                                            p_unitIn = "Meter"
                                        ElseIf (p_unitIn = "F") Then
                                            p_unitIn = "Feet"
                                        ElseIf (p_unitIn = "I") Then
                                            p_unitIn = "Inch"
                                        ElseIf (p_unitIn = "Y") Then
                                            p_unitIn = "Yard"
                                        ElseIf (p_unitIn = "P") Then
                                            p_unitIn = "Piece"

                                        End If
                                        Call calculateArea(dr.GetString(7), p_unitIn)
                                        p_wid = CDec(dr.GetValue(9))
                                        penlty = CDec(dr.GetValue(11))
                                        c_area = cAREA * p_wid
                                        tr_val = tr_val + (c_area - penlty)
                                        year_check = CStr(True)

                                    End While
                                    dr.Close()
                                    con3.Close()

                                Catch ex As Exception
                                Finally

                                    dr.Close()
                                    con3.Close()

                                End Try

                                ' As in the ticked path, this runs only when purchase supplied no
                                ' row for this packed piece.
                                If year_check <> True Then

                                    con3.Open()
                                    sqlquery = "select * from purchasebranch where baleno =@baleno and sno =@sno"
                                    cmd = New MySqlCommand(sqlquery, con3)
                                    cmd.Parameters.AddWithValue("@baleno", dr4.GetString(5))
                                    cmd.Parameters.AddWithValue("@sno", dr4.GetString(15))
                                    dr = cmd.ExecuteReader
                                    Try
                                        While dr.Read
                                            cAREA = 0
                                            c_area = 0
                                            p_wid = 0
                                            penlty = 0

                                            p_unitIn = dr.GetString(10)
                                            p_unitIn = p_unitIn.Trim

                                            If (p_unitIn = "M") Then
                                                p_unitIn = "Meter"
                                            ElseIf (p_unitIn = "F") Then
                                                p_unitIn = "Feet"
                                            ElseIf (p_unitIn = "I") Then
                                                p_unitIn = "Inch"
                                            ElseIf (p_unitIn = "Y") Then
                                                p_unitIn = "Yard"
                                            ElseIf (p_unitIn = "P") Then
                                                p_unitIn = "Piece"

                                            End If
                                            Call calculateArea(dr.GetString(7), p_unitIn)
                                            p_wid = CDec(dr.GetValue(9))
                                            tamt = tamt + penlty
                                            c_area = cAREA * p_wid
                                            tr_val = tr_val + (c_area - penlty)

                                        End While
                                        dr.Close()
                                        con3.Close()
                                    Catch ex As Exception

                                    Finally
                                        dr.Close()
                                        con3.Close()
                                    End Try

                                End If

                            End If

                        End If

                    End While
                    ' Closing con2 ends the packing step; the return step below needs con4, con3
                    ' and con6.
                    dr4.Close()
                    con2.Close()

                    ' retqnt, retamt, retat, btqnt, btamt, cAREA and penlty are not declared in
                    ' this method, so they are class members shared with other code. They are
                    ' reset per size before they are summed.
                    retqnt = 0
                    ' Totals purchase_ret rows of this size into retqnt (a count) and retamt (a
                    ' value). When chk_date is ticked, only rows whose column 1 passes both
                    ' CheckGreaterMonth tests are included.
                    If chk_date.Checked Then

                        Dim reqd As Decimal
                        Dim p_rate As Decimal

                        con4.Open()

                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            ' "select *, sno" appends sno after all the table's columns. The code
                            ' reads index 3 for baleno and index 16 for the sno parameter.
                            Query4 = "select *, sno from purchase_ret where siz =@siz"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            Query4 = "select *, sno from purchase_ret where quality =@quality and siz =@siz order by siz "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            Query4 = "select *, sno from purchase_ret where quality =@quality and siz =@siz order by siz "
                        End If
                        cmd4 = New MySqlCommand(Query4, con4)
                        cmd4.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        cmd4.Parameters.AddWithValue("@siz", dr3.GetString(0))
                        dr7 = cmd4.ExecuteReader
                        Try
                            ' Reset inside the Try so that each size starts its return value from
                            ' zero, even if an earlier size failed.
                            retamt = 0
                            While dr7.Read
                                fwdate1 = CStr(dr7.GetValue(1))
                                If (CheckGreaterMonth(datefrom.Text, fwdate1) And CheckGreaterMonth(fwdate1, dateto.Text)) Then

                                    ' Re-reads purchase_ret rows with the same baleno and sno, and
                                    ' each match is valued. Duplicate pairs therefore add once per
                                    ' match per outer row.
                                    sqlquery = "select * from purchase_ret where baleno =@baleno and sno = @sno"
                                    con3.Open()
                                    cmd = New MySqlCommand(sqlquery, con3)
                                    cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                    cmd.Parameters.AddWithValue("@sno", dr7.GetValue(16))
                                    dr = cmd.ExecuteReader
                                    Try
                                        While dr.Read
                                            reqd = 0
                                            cAREA = 0
                                            penlty = 0
                                            ' Reset for every return row; it tells the fallback
                                            ' below whether purchase supplied a rate.
                                            year_check = CStr(False)
                                            retat = 0
                                            p_unitIn = dr.GetString(10)
                                            p_unitIn = p_unitIn.Trim

                                            If (p_unitIn = "M") Then
                                                p_unitIn = "Meter"
                                            ElseIf (p_unitIn = "F") Then
                                                p_unitIn = "Feet"
                                            ElseIf (p_unitIn = "I") Then
                                                p_unitIn = "Inch"
                                            ElseIf (p_unitIn = "Y") Then
                                                p_unitIn = "Yard"
                                            ElseIf (p_unitIn = "P") Then
                                                p_unitIn = "Piece"

                                            End If
                                            ' cAREA comes from the return row's column 7 and unit,
                                            ' so the value is based on the returned area, not the
                                            ' purchased one.
                                            Call calculateArea(dr.GetString(7), p_unitIn)

                                            ' con6 carries this rate lookup while con3 and con4
                                            ' are busy. The second selected column, remarks, is
                                            ' converted into penlty with CDec, so it must hold a
                                            ' number.
                                            con6.Open()
                                            p_rate = 0
                                            sqlquery = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                            cmd = New MySqlCommand(sqlquery, con6)
                                            cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                            cmd.Parameters.AddWithValue("@sno", dr7.GetString(16))
                                            dr8 = cmd.ExecuteReader
                                            Try
                                                ' With several matches, the last row's rate and
                                                ' deduction win. If a conversion throws, the Catch
                                                ' sets p_rate to 0 and year_check stays "False".
                                                While dr8.Read
                                                    p_rate = CDec(dr8.GetValue(0))
                                                    penlty = CDec(dr8.GetValue(1))
                                                    year_check = CStr(True)

                                                End While
                                                dr8.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                p_rate = 0
                                                dr8.Close()
                                                con6.Close()
                                            End Try

                                            ' Uses purchasebranch for the rate only when purchase
                                            ' gave none. A failure there also leaves p_rate at 0,
                                            ' so the row adds only the negative deduction.
                                            If year_check <> True Then
                                                con6.Open()
                                                sqlquery = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                                cmd = New MySqlCommand(sqlquery, con6)
                                                cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                                cmd.Parameters.AddWithValue("@sno", dr7.GetString(16))
                                                dr8 = cmd.ExecuteReader

                                                Try

                                                    While dr8.Read
                                                        p_rate = CDec(dr8.GetValue(0))
                                                        penlty = CDec(dr8.GetValue(1))

                                                    End While
                                                    dr8.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    p_rate = 0
                                                    dr8.Close()
                                                    con6.Close()
                                                End Try

                                            End If

                                            reqd = p_rate
                                            ' Convert.ToInt32 rounds the decimal product half to
                                            ' even, so 37.5 becomes 38 and 36.5 becomes 36. The
                                            ' branch-transfer value further down is not rounded this
                                            ' way.
                                            retat = Convert.ToInt32(cAREA * reqd)
                                            ' Worked example: cAREA 10 and rate 4.2 give 42, and a
                                            ' deduction of 2 adds 40 to retamt. retqnt counts one
                                            ' per valued return row.
                                            retamt = retamt + (retat - penlty)
                                            retqnt = retqnt + 1
                                        End While
                                        dr.Close()
                                        con3.Close()
                                    Catch ex As Exception

                                    Finally
                                        dr.Close()
                                        con3.Close()
                                    End Try

                                End If
                            End While

                            dr7.Close()
                            con4.Close()
                        Catch ex As Exception
                            dr7.Close()
                            con4.Close()
                        End Try

                    Else
                        ' Unticked path: every purchase_ret row of the size is valued, with the
                        ' same rate lookup and fallback as the ticked branch.
                        Dim reqd As Decimal
                        Dim p_rate As Decimal
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            Query4 = "select *, sno from purchase_ret where siz =@siz"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            Query4 = "select *, sno from purchase_ret where quality =@quality and siz =@siz order by siz "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            Query4 = "select *, sno from purchase_ret where quality =@quality and siz =@siz order by siz "
                        End If

                        ' con4 is opened only after the query text is chosen. It must already be
                        ' closed, since both earlier uses of con4 close it.
                        con4.Open()
                        cmd4 = New MySqlCommand(Query4, con4)
                        cmd4.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        cmd4.Parameters.AddWithValue("@siz", dr3.GetString(0))
                        dr7 = cmd4.ExecuteReader
                        Try
                            retamt = 0
                            While dr7.Read
                                sqlquery = "select * from purchase_ret where baleno =@baleno and sno = @sno"
                                con3.Open()
                                cmd = New MySqlCommand(sqlquery, con3)
                                cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                cmd.Parameters.AddWithValue("@sno", dr7.GetValue(16))
                                dr = cmd.ExecuteReader
                                Try
                                    While dr.Read
                                        reqd = 0
                                        cAREA = 0
                                        penlty = 0
                                        retat = 0
                                        year_check = CStr(False)
                                        p_unitIn = dr.GetString(10)
                                        p_unitIn = p_unitIn.Trim

                                        If (p_unitIn = "M") Then
                                            p_unitIn = "Meter"
                                        ElseIf (p_unitIn = "F") Then
                                            p_unitIn = "Feet"
                                        ElseIf (p_unitIn = "I") Then
                                            p_unitIn = "Inch"
                                        ElseIf (p_unitIn = "Y") Then
                                            p_unitIn = "Yard"
                                        ElseIf (p_unitIn = "P") Then
                                            p_unitIn = "Piece"

                                        End If
                                        Call calculateArea(dr.GetString(7), p_unitIn)

                                        con6.Open()
                                        p_rate = 0
                                        sqlquery = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                        cmd = New MySqlCommand(sqlquery, con6)
                                        cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                        cmd.Parameters.AddWithValue("@sno", dr7.GetString(16))
                                        dr8 = cmd.ExecuteReader
                                        Try
                                            While dr8.Read
                                                p_rate = CDec(dr8.GetValue(0))
                                                penlty = CDec(dr8.GetValue(1))
                                                year_check = CStr(True)
                                            End While
                                            dr8.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            p_rate = 0
                                            dr8.Close()
                                            con6.Close()
                                        End Try

                                        If year_check <> True Then
                                            con6.Open()
                                            sqlquery = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                            cmd = New MySqlCommand(sqlquery, con6)
                                            cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                            cmd.Parameters.AddWithValue("@sno", dr7.GetString(16))
                                            dr8 = cmd.ExecuteReader
                                            Try
                                                While dr8.Read
                                                    p_rate = CDec(dr8.GetValue(0))
                                                    penlty = CDec(dr8.GetValue(1))

                                                End While
                                                dr8.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                p_rate = 0
                                                dr8.Close()
                                                con6.Close()
                                            End Try

                                        End If

                                        reqd = p_rate

                                        ' Same rounded product as the ticked branch, so an amount
                                        ' here is a whole number before the deduction is taken
                                        ' off.
                                        retat = Convert.ToInt32(cAREA * reqd)
                                        retamt = retamt + (retat - penlty)
                                        ' Each valued return row adds one, whatever its area, so
                                        ' retqnt is a row count, not an area.
                                        retqnt = retqnt + 1
                                    End While
                                    dr.Close()
                                    con3.Close()

                                Catch ex As Exception

                                Finally
                                    dr.Close()
                                    con3.Close()
                                End Try
                            End While

                            dr7.Close()
                            con4.Close()
                        Catch ex As Exception
                            dr7.Close()
                            con4.Close()
                        End Try

                    End If

                    ' Totals purchasebranch rows of this size into btqnt (a count) and btamt (a
                    ' value). When chk_date is ticked, only rows whose column 1 passes both range
                    ' tests are included.
                    If chk_date.Checked Then
                        Dim B_price As Decimal
                        Dim b_price1 As Decimal

                        con4.Open()
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            Query5 = "select * from purchasebranch where siz =@siz"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            Query5 = "select * from purchasebranch where quality =@quality and siz =@siz order by siz "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            Query5 = "select * from purchasebranch where quality =@quality and siz =@siz order by siz "
                        End If
                        cmd2 = New MySqlCommand(Query5, con4)
                        cmd2.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        cmd2.Parameters.AddWithValue("@siz", dr3.GetString(0))
                        dr2 = cmd2.ExecuteReader
                        Try
                            ' btamt and btqnt are reset here rather than at the top of the size,
                            ' so a size that fails before this point keeps the previous size's
                            ' reset values from the end of the body.
                            btamt = 0
                            btqnt = 0
                            While dr2.Read
                                fwdate1 = CStr(dr2.GetValue(1))
                                If (CheckGreaterMonth(datefrom.Text, fwdate1) And CheckGreaterMonth(fwdate1, dateto.Text)) Then

                                    ' Re-reads purchasebranch rows with the same baleno (index 3)
                                    ' and sno (index 16), valuing each match as its own transfer
                                    ' row.
                                    sqlquery = "select * from purchasebranch where baleno =@baleno and sno = @sno"
                                    con3.Open()
                                    cmd = New MySqlCommand(sqlquery, con3)
                                    cmd.Parameters.AddWithValue("@baleno", dr2.GetString(3))
                                    cmd.Parameters.AddWithValue("@sno", dr2.GetValue(16))
                                    dr = cmd.ExecuteReader
                                    Try
                                        While dr.Read
                                            B_price = 0
                                            cAREA = 0
                                            penlty = 0
                                            year_check = CStr(False)

                                            p_unitIn = dr.GetString(10)
                                            p_unitIn = p_unitIn.Trim
                                            If (p_unitIn = "M") Then
                                                p_unitIn = "Meter"
                                            ElseIf (p_unitIn = "F") Then
                                                p_unitIn = "Feet"
                                            ElseIf (p_unitIn = "I") Then
                                                p_unitIn = "Inch"
                                            ElseIf (p_unitIn = "Y") Then
                                                p_unitIn = "Yard"
                                            ElseIf (p_unitIn = "P") Then
                                                p_unitIn = "Piece"
                                            End If
                                            Call calculateArea(dr.GetString(7), p_unitIn)

                                            ' The rate comes first from purchasebranch for the
                                            ' same pair. Remarks again become penlty through CDec,
                                            ' and a failed conversion sets b_price1 to 0.
                                            con6.Open()
                                            b_price1 = 0
                                            sqlquery = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                            cmd = New MySqlCommand(sqlquery, con6)
                                            cmd.Parameters.AddWithValue("@baleno", dr2.GetString(3))
                                            cmd.Parameters.AddWithValue("@sno", dr2.GetString(16))
                                            dr8 = cmd.ExecuteReader
                                            Try
                                                While dr8.Read
                                                    b_price1 = CDec(dr8.GetValue(0))
                                                    penlty = CDec(dr8.GetValue(1))
                                                    year_check = CStr(True)
                                                End While
                                                dr8.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                b_price1 = 0
                                                dr8.Close()
                                                con6.Close()
                                            End Try

                                            If year_check <> True Then
                                                con6.Open()
                                                sqlquery = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                                cmd = New MySqlCommand(sqlquery, con6)
                                                cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                                cmd.Parameters.AddWithValue("@sno", dr7.GetString(16))
                                                dr8 = cmd.ExecuteReader
                                                Try
                                                    While dr8.Read
                                                        b_price1 = CDec(dr8.GetValue(0))
                                                        penlty = CDec(dr8.GetValue(1))

                                                    End While
                                                    dr8.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    b_price1 = 0
                                                    dr8.Close()
                                                    con6.Close()
                                                End Try

                                            End If
                                            B_price = b_price1
                                            ' The product is not rounded. For example, cAREA 7.5
                                            ' and price 5 give 37.5, and a deduction of 1.5 adds
                                            ' 36 to btamt.
                                            B_amt = cAREA * B_price
                                            btamt = btamt + (B_amt - penlty)
                                            ' One per valued transfer row. The count is added to
                                            ' CloseStock and also taken out of purqnty below.
                                            btqnt = btqnt + 1

                                        End While
                                        dr.Close()
                                        con3.Close()

                                    Catch ex As Exception

                                    Finally
                                        dr.Close()
                                        con3.Close()
                                    End Try

                                End If
                            End While

                            dr2.Close()
                            con4.Close()

                        Catch ex As Exception
                            dr2.Close()
                            con4.Close()
                        End Try
                    Else
                        ' Unticked path: every purchasebranch row of the size is valued, with the
                        ' same rate lookup as the ticked branch.
                        Dim B_price As Decimal
                        Dim tr_price1 As Decimal

                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            Query5 = "select * from purchasebranch where siz =@siz"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            Query5 = "select * from purchasebranch where quality =@quality and siz =@siz order by siz "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            Query5 = "select * from purchasebranch where quality =@quality and siz =@siz order by siz "
                        End If
                        con4.Open()
                        cmd2 = New MySqlCommand(Query5, con4)
                        cmd2.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        cmd2.Parameters.AddWithValue("@siz", dr3.GetString(0))
                        dr2 = cmd2.ExecuteReader
                        Try
                            btamt = 0
                            btqnt = 0
                            While dr2.Read
                                sqlquery = "select * from purchasebranch where baleno =@baleno and sno = @sno"
                                con3.Open()
                                cmd = New MySqlCommand(sqlquery, con3)
                                cmd.Parameters.AddWithValue("@baleno", dr2.GetString(3))
                                cmd.Parameters.AddWithValue("@sno", dr2.GetValue(16))
                                dr = cmd.ExecuteReader
                                Try
                                    While dr.Read
                                        B_price = 0
                                        cAREA = 0
                                        penlty = 0
                                        year_check = CStr(False)

                                        p_unitIn = dr.GetString(10)
                                        p_unitIn = p_unitIn.Trim
                                        If (p_unitIn = "M") Then
                                            p_unitIn = "Meter"
                                        ElseIf (p_unitIn = "F") Then
                                            p_unitIn = "Feet"
                                        ElseIf (p_unitIn = "I") Then
                                            p_unitIn = "Inch"
                                        ElseIf (p_unitIn = "Y") Then
                                            p_unitIn = "Yard"
                                        ElseIf (p_unitIn = "P") Then
                                            p_unitIn = "Piece"
                                        End If
                                        Call calculateArea(dr.GetString(7), p_unitIn)
                                        con6.Open()
                                        tr_price1 = 0
                                        sqlquery = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                        cmd = New MySqlCommand(sqlquery, con6)
                                        cmd.Parameters.AddWithValue("@baleno", dr2.GetString(3))
                                        cmd.Parameters.AddWithValue("@sno", dr2.GetString(16))
                                        dr8 = cmd.ExecuteReader
                                        Try
                                            While dr8.Read
                                                tr_price1 = CDec(dr8.GetValue(0))
                                                penlty = CDec(dr8.GetValue(1))
                                                year_check = CStr(True)
                                            End While
                                            dr8.Close()
                                            con6.Close()

                                        Catch ex As Exception
                                            tr_price1 = 0
                                            dr8.Close()
                                            con6.Close()
                                        End Try

                                        If year_check <> True Then
                                            con6.Open()
                                            sqlquery = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                            cmd = New MySqlCommand(sqlquery, con6)
                                            cmd.Parameters.AddWithValue("@baleno", dr7.GetString(3))
                                            cmd.Parameters.AddWithValue("@sno", dr7.GetString(16))
                                            dr8 = cmd.ExecuteReader
                                            Try
                                                While dr8.Read
                                                    tr_price1 = CDec(dr8.GetValue(0))
                                                    penlty = CDec(dr8.GetValue(1))

                                                End While
                                                dr8.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                tr_price1 = 0
                                                dr8.Close()
                                                con6.Close()
                                            End Try

                                        End If
                                        B_price = tr_price1
                                        ' Same unrounded product as the ticked branch, with the
                                        ' deduction from the rate row taken off.
                                        B_amt = cAREA * B_price
                                        btamt = btamt + (B_amt - penlty)
                                        btqnt = btqnt + 1

                                    End While
                                    dr.Close()
                                    con3.Close()

                                Catch ex As Exception

                                Finally
                                    dr.Close()
                                    con3.Close()
                                End Try

                            End While

                            ' Closing con4 leaves every nested connection closed before the row is
                            ' built and the next size begins.
                            dr2.Close()
                            con4.Close()

                        Catch ex As Exception

                            dr2.Close()
                            con4.Close()

                        End Try

                    End If

                    ' The field totals are copied into locals before the fields are reset for the
                    ' next size.
                    btqnty = btqnt
                    btamty = btamt
                    retqnty = retqnt
                    retamty = retamt

                    op_stock = ns
                    ' For example, 10 non-OPNSTK rows counted and 3 transfer rows give purqnty 7.
                    purqnty = total_prev_count - btqnt
                    prodqnty = retqnty
                    bbtqnty = btqnty
                    ' saleqnty is the packed quantity summed from packingdetail column 7.
                    saleqnty = sum

                    ' The packed value becomes the amount subtracted in StockVal.
                    csal_st_py = tr_val
                    ' A new row object is created for every size, so rows added earlier are not
                    ' changed later.
                    ds = New StockSummeryClass()

                    ' The values set here are replaced further down. Only those later
                    ' strings reach the report.
                    ds.Companynm = CompanyNam
                    ds.Companyad = CompanyAddress1
                    ' tr_itm is still "" when no purchase or purchasebranch row was valued for
                    ' this size.
                    ds.Design = tr_itm

                    ds.Qlty = grade_list(i)
                    ds.Opstock = op_stock
                    ds.Purqnty = purqnty
                    ds.SaleQnty = saleqnty
                    ' The two counts share one string separated by a semicolon; for example, 2
                    ' returns and 3 transfers give "2;3".
                    ds.ProdQnty = retqnty & ";" & btqnty
                    ' Because purqnty already has btqnt subtracted, adding btqnty cancels it. For
                    ' example, op_stock 4, purqnty 7, btqnty 3, saleqnty 5 and retqnty 2 give 7,
                    ' the same as 4 + 10 − 5 − 2.
                    ds.CloseStock = op_stock + purqnty + btqnty - (saleqnty + retqnty)

                    ' CInt rounds the Decimal half to even. For example, value 1000 plus transfers
                    ' 36, minus packed 300, returns 40 and tamt 0, gives 696; a result of 696.5
                    ' would also become 696.
                    ds.StockVal = CInt(main_stock_val + btamty - (csal_st_py + retamty + tamt))
                    ' The header is three semicolon-separated parts: the address, a title with
                    ' today's date as dd/MM/yyyy, and "Size". Setting either filter selects the
                    ' grade wording, which shows cmbgrade.Text, and chkAllStock switches between
                    ' the two stock phrases.
                    If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                        If chkAllStock.Checked Then
                            ds.Companyad = CompanyAddress1 + ";Size Wise Stock Summery ( All of Total Stock )   Date : " + Format(Date.Today, "dd/MM/yyyy") & ";Size"
                        Else
                            ds.Companyad = CompanyAddress1 + ";Size Wise Stock Summery ( All of Current Stock )    Date : " + Format(Date.Today, "dd/MM/yyyy") & ";Size"
                        End If
                    Else
                        If chkAllStock.Checked Then
                            ds.Companyad = CompanyAddress1 + ";Size Wise Stock Summery Of Grade " & cmbgrade.Text & " ( All of Total Stock )  Date :" + Format(Date.Today, "dd/MM/yyyy") & ";Size"
                        Else
                            ds.Companyad = CompanyAddress1 + ";Size Wise Stock Summery Of Grade " & cmbgrade.Text & "  ( All of Current Stock ) Date :" + Format(Date.Today, "dd/MM/yyyy") & ";Size"
                        End If
                    End If

                    ' The company name and a fixed second part are joined with a semicolon, in the
                    ' same style as Companyad.
                    ds.Companynm = CompanyNam & ";Construction "
                    ' The row is added only when the size got this far without an exception.
                    StockSummeryList.Add(ds)

                    ' Resets the totals that the top of the size body does not cover, so the next
                    ' size starts from zero. tamt, for instance, is reset only here.
                    tr_val = 0
                    retqnt = 0
                    retamt = 0
                    btqnt = 0
                    btamt = 0
                    op_stock = 0
                    purqnty = 0
                    saleqnty = 0
                    retqnty = 0
                    btqnty = 0
                    main_stock_val = 0
                    csal_st_py = 0
                    retamty = 0
                    btamty = 0
                    tamt = 0

                End While
                ' Closing dr3 frees con for the next size's query, which reuses that connection.
                dr3.Close()
            Catch ex As Exception
                ' The failing size adds no row; the loop continues with the next index of
                ' grade_list.
                dr3.Close()
            End Try

        Next

        ' The report reads its rows through BindingSource, so assigning the new list is what
        ' replaces the previous results. Row order follows grade_list.
        BindingSource.DataSource = StockSummeryList

        ' Refreshing renders the rebuilt list in the viewer that was cleared at the start.
        Me.ReportViewer1.RefreshReport()
    End Function
End Class
