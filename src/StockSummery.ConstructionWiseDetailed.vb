Imports MySql.Data.MySqlClient

Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one report row per quality found in finishedstock and binds the finished list to the
    ''' report viewer. For each quality it counts opening and purchased bales and values them from
    ''' purchase, or from purchasebranch when no purchase row was found. It then counts and values
    ''' packed production, purchase returns and branch transfers, and combines all of these into
    ''' closing stock and stock value. Opening an already open connection throws, so con1 to con6
    ''' must be closed when the method starts. It has no Return statement, so a caller gets Nothing
    ''' back and sees the result only in ReportViewer1.
    ''' </summary>
    Public Function load_Data_SummeryWise22()
        ' The viewer is cleared first, so a previous report is not shown while the new one is
        ' being built.
        ReportViewer1.Clear()
        ' cid runs the per-quality queries: first on con, then on con1 for finishedstock and on
        ' con2 for packingdetail. cid1 is rebuilt for every nested lookup on purchase,
        ' purchasebranch, packinggeneral or purchase_ret, so it always holds the most recent of
        ' those commands.
        Dim cid As MySqlCommand
        Dim cid1 As MySqlCommand
        ' cid2 reads the quality's purchase_ret rows and cid3 its purchasebranch rows. Both run on
        ' con4, and only after the finishedstock and packing loops are done with it.
        Dim cid2 As MySqlCommand
        Dim cid3 As MySqlCommand
        ' dr1 follows cid1 and holds the reader of whichever nested lookup ran last. drr holds the
        ' rate and remarks lookups on con6.
        Dim dr1 As MySqlDataReader
        ' dr reads a quality's finishedstock rows on con1, dr2 the single-row quality check on
        ' con, dr3 the purchase_ret rows, dr4 the purchasebranch rows, and drr6 the rows of one
        ' bale on con5.
        Dim dr As MySqlDataReader
        Dim dr2 As MySqlDataReader
        Dim dr3 As MySqlDataReader
        Dim dr4 As MySqlDataReader
        Dim drr As MySqlDataReader
        Dim da As Integer = 0
        Dim str As String
        Dim str1 As String
        ' count serves only to hold the year while it is moved back one year.
        Dim count As Integer
        Dim cid5 As MySqlCommand
        Dim oProduction As New List(Of StockSummeryClass)
        Dim _StockSummeryClass As StockSummeryClass
        Dim qlt As New List(Of String)
        Dim wstr As String
        Dim slt As String
        ' qlt1 is filled once before the main loop, and its names decide which qualities get a
        ' report row and in what order.
        Dim qlt1 = New List(Of String)
        ' mtr is cleared for each quality and then overwritten by every valued purchase or branch
        ' row.
        Dim mtr As String
        ' Rateqty holds the rate used to value finishedstock bales, rateqty1 the rate for packed
        ' bales, and rate and rate1 the rates for returns and branch transfers.
        Dim Rateqty As Decimal
        Dim rateqty1 As Decimal
        Dim rate As Decimal
        Dim rate1 As Decimal

        ' The financial year starts on 1 April. Before April it is taken from the previous
        ' year, so on a day in February 2024 date1 becomes "01/04/2023".
        Dim date1 As String = "01/04/" & Format(Date.Today, "yyyy")
        ' date2 is the unpadded spelling of the same 1 April, and it is moved back together with
        ' date1 below.
        Dim date2 As String = "1/4/" & Format(Date.Today, "yyyy")
        ' The two-digit month string from Format is converted to Integer on assignment. For
        ' example, "03" becomes 3.
        Dim sdate As Integer = Format(Date.Today, "MM")

        If sdate < 4 Then
            ' count takes the year as an Integer from its four-digit text, so "2024" becomes 2024
            ' and then 2023. The concatenation below writes it back as "2023", with no padding
            ' needed.
            count = Format(Date.Today, "yyyy")
            count = count - 1
            date1 = "01/04/" & count
            date2 = "1/4/" & count

        End If


        ' h indexes qlt1. sno and u each go up once for every report row, and only u is written
        ' into the row.
        Dim h As Integer = 0
        Dim sno As Integer = 0
        ' str7 is set for only three of the four combinations of the two boxes. With a design
        ' chosen and no grade, no branch matches, and the query below runs with no command text.
        Dim str7 As String
        Dim purh As String
        Dim dr5 As MySqlDataReader
        ' type1 first holds the trimmed unit code of the record being valued, and then the unit
        ' name passed to calculateArea.
        Dim type1 As String
        Dim cid6 As MySqlCommand
        Dim drr6 As MySqlDataReader

        ' grade and design choose the quality list. With both empty, every quality in
        ' finishedstock gets a row.
        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
            str7 = "select distinct(quality) from finishedstock" & " order by quality "
        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
            ' Here the grade box text is compared with the quality column and the design box text
            ' with Design. So the list holds at most the one quality whose name equals the grade
            ' text.
            str7 = "select distinct(quality) from finishedstock" & " where quality =@grade and Design =@design order by quality "
        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
            str7 = "select distinct(quality) from finishedstock" & " where quality =@grade order by quality "
        End If
        ' If this query fails, qlt1 stays empty, the For loop below never runs, and an empty
        ' report is shown.
        Try

            Dim dr6 As MySqlDataReader
            ' The quality list is read on con. This method never opens or closes con, so con must
            ' already be open when the method is called.
            cid6 = New MySqlCommand(str7, con)
            ' Both parameters are added whichever query was chosen, so each branch finds the
            ' names it uses.
            cid6.Parameters.AddWithValue("@grade", cmbgrade.Text)
            cid6.Parameters.AddWithValue("@design", ComboBox1.Text)
            dr6 = cid6.ExecuteReader
            qlt1.Clear()
            qlt.Clear()
            Do While dr6.Read

                ' Qualities are added in the order given by the query's order by clause, and that
                ' order becomes the row order of the report.
                qlt1.Add(dr6.GetString(0))
            Loop
            ' dr6 is closed before the per-quality loop because that loop reuses con for its
            ' own reader.
            dr6.Close()
        Catch ex As Exception

        End Try
        ' These totals are declared once for the whole method. They are reset at the start of each
        ' dr2 row and cleared again after each row is added, which keeps one quality's figures out
        ' of the next.
        Dim rtnamt As Decimal = 0
        Dim area As Decimal = 0
        Dim tot2 As Decimal = 0
        Dim sqty As Integer = 0
        Dim amount2 As Decimal = 0
        Dim rq As Integer = 0
        ' flag is a String. Assigning True or False stores their text, and each comparison with
        ' True or False converts that text back to a Boolean.
        Dim flag As String = False
        Dim tempopstock As Integer = 0
        Dim purqnty As Integer = 0
        Dim pqty As Integer = 0
        Dim amount As Decimal = 0
        Dim area1 As Decimal = 0
        Dim Price As Decimal = 0
        Dim saleqnty As Integer = 0
        Dim speqnty As Integer = 0
        Dim pentot As Decimal = 0
        Dim stamt As Decimal = 0
        Dim stockval As Decimal = 0
        Dim opnstk As Integer = 0
        Dim brpurqty As Integer = 0
        Dim Productionqnt As Integer = 0
        Dim stock11 As Decimal = 0
        Dim u As Integer = 0

        ' Each pass handles the one quality qlt1(h), and its dr2 query returns at most one row. So
        ' the report can have fewer rows than qlt1 has names, but never more.
        For h = 0 To qlt1.Count - 1
            If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                ' This query returns the quality name itself when it passes the filter. So dr2
                ' gives at most one row per quality, and none when a chosen design does not
                ' match.
                str = "select distinct(quality) from finishedstock where quality =@quality order by quality "
            ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                str = "select distinct(quality) from finishedstock where quality =@quality and Design =@design order by quality "
            ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                str = "select distinct(quality) from finishedstock where quality =@quality order by quality "
            End If
            cid = New MySqlCommand(str, con)
            cid.Parameters.AddWithValue("@quality", qlt1(h))
            cid.Parameters.AddWithValue("@design", ComboBox1.Text)
            ' A MySqlConnection can hold only one open reader at a time. dr2 keeps con busy
            ' for the whole loop, so every nested query below runs on its own connection (con1
            ' to con6).
            dr2 = cid.ExecuteReader
            ' An exception anywhere in this quality's work jumps to the Catch after the loop. The
            ' current quality then gets no row, and any totals already gathered for it are
            ' dropped.
            Try
                Do While dr2.Read
                    ' mtr is cleared so that it can only hold a column 5 value taken from this
                    ' quality's purchase or branch rows.
                    mtr = ""
                    ' All totals for this quality are reset here so nothing carries over from
                    ' the previous dr2 row.
                    stock11 = 0
                    ' opnstk and brpurqty are counted only in the finishedstock loop below, so
                    ' they must start from zero for each quality.
                    opnstk = 0
                    sqty = 0
                    rtnamt = 0
                    Productionqnt = 0
                    brpurqty = 0
                    stockval = 0
                    ' penlty, retqnt, retamt, btamt, btqnt, retat and cAREA are not declared
                    ' in this method. They keep their values between calls, so each one is
                    ' reset explicitly before use.
                    penlty = 0
                    stamt = 0
                    ' con1 is opened for each row and closed after dr is closed below, so it
                    ' must be closed when each pass starts.
                    con1.Open()
                    If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                        ' All three branches build the same query, so grade and design do not
                        ' narrow the bales counted here. Both parameters carry the same
                        ' quality.
                        str = "select * from finishedstock where quality =@quality and quality =@quality2 order by quality "
                    ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                        str = "select * from finishedstock where quality =@quality and quality =@quality2 order by quality "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        str = "select * from finishedstock where quality =@quality and quality =@quality2 order by quality "
                    End If
                    cid = New MySqlCommand(str, con1)
                    cid.Parameters.AddWithValue("@quality", qlt1(h))
                    cid.Parameters.AddWithValue("@quality2", dr2.GetString(0))
                    ' dr returns every finishedstock row of this quality. Each row is counted once
                    ' as opening or purchased, and is then valued through the nested bale lookups
                    ' that follow.
                    dr = cid.ExecuteReader
                    Do While dr.Read
                        ' With the date box ticked, a bale counts only when its column 11 date
                        ' passes CheckGreaterMonth against both datefrom and dateto.
                        If (chk_date.Checked = True) Then
                            If CheckGreaterMonth(datefrom.Text, dr.GetValue(11)) = True And CheckGreaterMonth(dr.GetValue(11), dateto.Text) = True Then

                                ' A row whose column 0 equals OPNSTK counts as one unit of
                                ' opening stock. Any other row counts as one purchased unit.
                                ' Me.OPNSTK: the local counter opnstk would hide the field.
                                If dr.GetString(0) = Me.OPNSTK Or dr.GetString(0) = Me.OPNSTK Then
                                    opnstk = opnstk + 1
                                Else

                                    ' brpurqty counts every in-scope row that is not opening
                                    ' stock. Branch transfers are taken out of it later, before it
                                    ' is reported as the purchase quantity.
                                    brpurqty = brpurqty + 1
                                End If
                            End If
                        Else
                            ' Without the date box, only rows that pass CheckGreaterMonth
                            ' against the financial year start date1 are counted.
                            If CheckGreaterMonth(date1, dr.GetString(11)) = True Then
                                If dr.GetString(0) = Me.OPNSTK Or dr.GetString(0) = Me.OPNSTK Then
                                    opnstk = opnstk + 1
                                Else

                                    brpurqty = brpurqty + 1
                                End If
                            End If
                        End If


                        ' Rateqty starts at 0 for every row of dr, before that row's bale lookups
                        ' begin.
                        Rateqty = 0
                        ' con5 is opened for each row of dr and closed only after drr6 has been
                        ' read, so it must be closed again before the next row of dr is handled.
                        con5.Open()
                        ' The bale is read again by its number in column 1, so each matching
                        ' finishedstock row is valued from its purchase record.
                        str1 = "select * from finishedstock where baleno =@baleno"
                        cid5 = New MySqlCommand(str1, con5)
                        cid5.Parameters.AddWithValue("@baleno", dr.GetString(1))
                        ' drr6 returns every finishedstock row that shares this bale number,
                        ' including the row of dr itself. For example, a bale with two
                        ' finishedstock rows is visited twice by dr, each visit reads two drr6
                        ' rows, and so its purchase rows are valued four times in all.
                        drr6 = cid5.ExecuteReader
                        Do While drr6.Read
                            ' con3 is opened for each drr6 row and closed after its purchase rows
                            ' are read. This leaves it free for the next bale and later for the
                            ' packing lookups.
                            con3.Open()
                            purh = "select * from purchase where baleno=@baleno"
                            cid1 = New MySqlCommand(purh, con3)
                            cid1.Parameters.AddWithValue("@baleno", drr6.GetString(1))
                            dr1 = cid1.ExecuteReader
                            ' Every purchase row of the bale that passes the date test is valued,
                            ' so a bale with two purchase rows adds two values to stamt.
                            Do While dr1.Read
                                If (chk_date.Checked = True) Then
                                    ' The date tested is the finishedstock row's column 11,
                                    ' not a date from the purchase row.
                                    If CheckGreaterMonth(datefrom.Text, drr6.GetString(11)) = True And CheckGreaterMonth(drr6.GetString(11), dateto.Text) = True Then
                                    Else
                                        ' Jumping to SkipPurchase leaves this row without a
                                        ' value, but it still reaches the flag check below.
                                        GoTo SkipPurchase
                                    End If
                                End If
                                cAREA = 0
                                Rateqty = 0
                                ' Column 10 of purchase holds the unit code, and Trim removes
                                ' padding from it. So "M " with a trailing space still maps to
                                ' Meter.
                                type1 = dr1.GetString(10)
                                type1 = type1.Trim

                                ' The unit code in column 10 is mapped to the unit name passed
                                ' to calculateArea. Codes other than M, F, I, Y and P are
                                ' passed on unchanged.
                                If type1 = "M" Then
                                    type1 = "Meter"
                                ElseIf type1 = "F" Then
                                    type1 = "Feet"
                                ElseIf type1 = "I" Then
                                    type1 = "Inch"
                                ElseIf type1 = "Y" Then
                                    type1 = "Yard"
                                ElseIf type1 = "P" Then  '25/03/2021

                                    type1 = "Piece"
                                End If

                                ' The area is read from cAREA after this call. cAREA is zeroed
                                ' just before, so an area from an earlier row is never reused
                                ' when this row does not set it.
                                calculateArea(dr1.GetString(7), type1)
                                ' Rateqty is a Decimal, so column 9 is converted as it is
                                ' assigned. A DBNull or non-numeric value throws here, and the
                                ' rest of this quality's work is dropped through the outer Catch.
                                Rateqty = dr1.GetValue(9)
                                penlty = dr1.GetValue(11)
                                ' Bale value is area times rate, less the penalty in column
                                ' 11. For example, cAREA 12.5 at rate 40 gives 500, and a
                                ' penalty of 20 adds 480 to stamt.
                                area = cAREA * Rateqty
                                stamt = stamt + (area - penlty)
                                ' stockval mirrors the running stamt, so after the loop it
                                ' holds the total value of every bale counted for this
                                ' quality.
                                stockval = stamt
                                ' mtr keeps the column 5 value of the last valued row.
                                mtr = dr1.GetString(5)
                                ' flag is not cleared again inside the finishedstock loop. For the
                                ' first quality it starts as "False", and for each later quality
                                ' it keeps whatever the previous quality's return and branch loops
                                ' left in it.
                                flag = True
SkipPurchase:
                                ' Branch purchases are read only when flag was not set by a
                                ' purchase row. Once flag is True it stays True for later rows
                                ' in this loop.
                                If flag = False Then
                                    ' con4 is free at this point, because the return and
                                    ' branch-transfer queries that also use it run only after the
                                    ' finishedstock loop ends.
                                    con4.Open()
                                    purh = "select * from purchasebranch where baleno=@baleno"
                                    cid1 = New MySqlCommand(purh, con4)
                                    cid1.Parameters.AddWithValue("@baleno", drr6.GetString(1))
                                    dr1 = cid1.ExecuteReader
                                    Do While dr1.Read
                                        If (chk_date.Checked = True) Then
                                            If CheckGreaterMonth(datefrom.Text, drr6.GetString(11)) = True And CheckGreaterMonth(drr6.GetString(11), dateto.Text) = True Then
                                            Else
                                                GoTo SkipBranch

                                            End If
                                        End If
                                        cAREA = 0
                                        Rateqty = 0
                                        type1 = dr1.GetString(10)
                                        type1 = type1.Trim

                                        If type1 = "M" Then
                                            type1 = "Meter"
                                        ElseIf type1 = "F" Then
                                            type1 = "Feet"
                                        ElseIf type1 = "I" Then
                                            type1 = "Inch"
                                        ElseIf type1 = "Y" Then
                                            type1 = "Yard"
                                        ElseIf type1 = "P" Then  '25/03/2021

                                            type1 = "Piece"
                                        End If

                                        ' Branch rows are valued the same way as purchase rows:
                                        ' the area from column 7 and the unit, times the column 9
                                        ' rate, less the column 11 penalty, added to stamt.
                                        calculateArea(dr1.GetString(7), type1)
                                        Rateqty = dr1.GetValue(9)
                                        penlty = dr1.GetValue(11)
                                        area = cAREA * Rateqty
                                        stamt = stamt + (area - penlty)
                                        stockval = stamt
                                        mtr = dr1.GetString(5)
SkipBranch:
                                    Loop
                                    dr1.Close()
                                    con4.Close()
                                End If
                            Loop
                            ' These closes run once for every drr6 row, so con3 is released before
                            ' the next row of the same bale opens it again.
                            dr1.Close()
                            con3.Close()
                        Loop
                        drr6.Close()
                        con5.Close()
                    Loop
                    ' dr and con1 are closed only after all bale valuation is done. The
                    ' packing-date lookup that follows opens con1 again for every packed row.
                    dr.Close()
                    con1.Close()
                    ' Packed production is counted from packingdetail and valued from the
                    ' purchase records of each packed bale.
                    con2.Open()
                    ' amount is cleared before the packed rows are read, so Price reflects only
                    ' this quality's packed bales.
                    amount = 0
                    If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                        str = "select * from packingdetail where quality =@quality and quality =@quality2"
                    ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                        str = "select * from packingdetail where quality =@grade and quality =@quality and quality =@quality2 order by quality "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        str = "select * from packingdetail where quality =@grade and quality =@quality and quality =@quality2 order by quality "
                    End If
                    cid = New MySqlCommand(str, con2)
                    ' @grade is added in every case, even though the first query has no @grade
                    ' placeholder.
                    cid.Parameters.AddWithValue("@grade", cmbgrade.Text)
                    cid.Parameters.AddWithValue("@quality", qlt1(h))
                    cid.Parameters.AddWithValue("@quality2", dr2.GetString(0))
                    ' dr5 keeps con2 busy while each packed row opens con1 for its packing date
                    ' and con3 for its bale's purchase or branch rows.
                    dr5 = cid.ExecuteReader
                    Do While dr5.Read
                        ' packdate stays empty when there is no
                        ' packinggeneral row or the date is out of range, and then the packed
                        ' row is skipped.
                        Dim packdate As String = ""
                        Try
                            con1.Open()
                            purh = "select packingdate from packinggeneral where PackingListNo=@listno"
                            cid1 = New MySqlCommand(purh, con1)
                            ' Column 14 of packingdetail is the packing list number, used to
                            ' fetch the packing date.
                            cid1.Parameters.AddWithValue("@listno", dr5.GetString(14))
                            dr1 = cid1.ExecuteReader
                            ' When several packinggeneral rows share a list number, the last row
                            ' that passes the date test sets packdate.
                            Do While dr1.Read
                                If (chk_date.Checked = True) Then
                                    ' With the date box ticked, the packing date must pass
                                    ' CheckGreaterMonth against both datefrom and dateto to be
                                    ' kept.
                                    If CheckGreaterMonth(datefrom.Text, dr1.GetString(0)) = True And CheckGreaterMonth(dr1.GetString(0), dateto.Text) = True Then
                                        packdate = dr1.GetString(0)
                                    End If
                                Else
                                    packdate = dr1.GetString(0)
                                End If

                            Loop
                            dr1.Close()
                            con1.Close()
                        Catch ex As Exception
                            ' If the date lookup fails, the reader and connection are closed
                            ' here so con1 can be opened again for the next packed row.
                            dr1.Close()
                            con1.Close()
                        End Try
                        If packdate <> "" Then
                            rateqty1 = 0
                            If (chk_date.Checked = True) Then
                                ' With the date box ticked, packdate is only ever set from a date
                                ' that already passed both tests. So this test repeats that result
                                ' and the row always goes on to be counted.
                                If CheckGreaterMonth(datefrom.Text, packdate) = True And CheckGreaterMonth(packdate, dateto.Text) = True Then
                                    ' Column 7 is a string added to an Integer. A value that
                                    ' is not numeric throws, and the catch at the end of the
                                    ' quality abandons the rest of that quality's rows.
                                    Productionqnt = Productionqnt + dr5.GetString(7)
                                    con3.Open()
                                    purh = "select * from purchase where baleno =@baleno"
                                    cid1 = New MySqlCommand(purh, con3)
                                    ' Column 5 of packingdetail holds the bale number, which is
                                    ' used to find the packed bale's purchase rows.
                                    cid1.Parameters.AddWithValue("@baleno", dr5.GetString(5))
                                    dr1 = cid1.ExecuteReader
                                    ' The Finally closes the reader and con3 even when a purchase
                                    ' row throws, so the branch lookup below can open con3 again.
                                    Try
                                        ' flag is cleared before the purchase read, so the
                                        ' branch lookup below runs only when no purchase row
                                        ' exists for this bale.
                                        flag = False
                                        Do While dr1.Read
                                            cAREA = 0
                                            area1 = 0
                                            rateqty1 = 0
                                            penlty = 0
                                            type1 = dr1.GetString(10)
                                            type1 = type1.Trim

                                            If type1 = "M" Then
                                                type1 = "Meter"
                                            ElseIf type1 = "F" Then
                                                type1 = "Feet"
                                            ElseIf type1 = "I" Then
                                                type1 = "Inch"
                                            ElseIf type1 = "Y" Then
                                                type1 = "Yard"
                                            ElseIf type1 = "P" Then

                                                type1 = "Piece"
                                            End If

                                            calculateArea(dr1.GetString(7), type1)
                                            rateqty1 = dr1.GetValue(9)
                                            penlty = dr1.GetValue(11)
                                            ' Each purchase row of the packed bale adds its area
                                            ' times rate, less the penalty. For example, cAREA 8
                                            ' at rate 50 with a penalty of 10 adds 390 to amount.
                                            area1 = cAREA * rateqty1
                                            ' amount totals the value of packed bales. It is
                                            ' later taken off the stock value as Price.
                                            amount = amount + (area1 - penlty)

                                            flag = True

                                        Loop
                                        dr1.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        dr1.Close()
                                        con3.Close()

                                    End Try
                                    ' Branch purchase values stand in for a packed bale that
                                    ' has no purchase row.
                                    If flag = False Then
                                        ' con3 can be opened again here because the Finally above
                                        ' has already closed it.
                                        con3.Open()
                                        purh = "select * from purchasebranch where baleno =@baleno"
                                        cid1 = New MySqlCommand(purh, con3)
                                        cid1.Parameters.AddWithValue("@baleno", dr5.GetString(5))
                                        dr1 = cid1.ExecuteReader
                                        Try
                                            Do While dr1.Read
                                                cAREA = 0
                                                rateqty1 = 0
                                                area1 = 0
                                                penlty = 0
                                                type1 = dr1.GetString(10)
                                                type1 = type1.Trim

                                                If type1 = "M" Then
                                                    type1 = "Meter"
                                                ElseIf type1 = "F" Then
                                                    type1 = "Feet"
                                                ElseIf type1 = "I" Then
                                                    type1 = "Inch"
                                                ElseIf type1 = "Y" Then
                                                    type1 = "Yard"
                                                ElseIf type1 = "P" Then  '25/03/2021

                                                    type1 = "Piece"
                                                End If

                                                calculateArea(dr1.GetString(7), type1)
                                                rateqty1 = dr1.GetValue(9)
                                                penlty = dr1.GetValue(11)
                                                area1 = cAREA * rateqty1
                                                amount = amount + (area1 - penlty)


                                            Loop
                                            dr1.Close()
                                            con3.Close()
                                        Catch ex As Exception
                                        Finally
                                            dr1.Close()
                                            con3.Close()
                                        End Try

                                    End If

                                End If
                            Else
                                ' Without the date box, every packed row with a packing date
                                ' is counted and valued.
                                Productionqnt = Productionqnt + dr5.GetString(7)
                                con3.Open()
                                purh = "select * from purchase where baleno =@baleno"
                                cid1 = New MySqlCommand(purh, con3)
                                cid1.Parameters.AddWithValue("@baleno", dr5.GetString(5))
                                dr1 = cid1.ExecuteReader
                                ' flag is cleared once the reader is open and before its first
                                ' row. A bale with no purchase row therefore leaves flag False,
                                ' and its value is taken from purchasebranch instead.
                                flag = False

                                Try
                                    Do While dr1.Read
                                        rateqty1 = 0
                                        area1 = 0
                                        cAREA = 0
                                        penlty = 0
                                        type1 = dr1.GetString(10)
                                        type1 = type1.Trim


                                        If type1 = "M" Then
                                            type1 = "Meter"
                                        ElseIf type1 = "F" Then
                                            type1 = "Feet"
                                        ElseIf type1 = "I" Then
                                            type1 = "Inch"
                                        ElseIf type1 = "Y" Then
                                            type1 = "Yard"
                                        ElseIf type1 = "P" Then  '25/03/2021

                                            type1 = "Piece"
                                        End If

                                        calculateArea(dr1.GetString(7), type1)
                                        rateqty1 = dr1.GetValue(9)
                                        penlty = dr1.GetValue(11)
                                        area1 = cAREA * rateqty1
                                        amount = amount + (area1 - penlty)

                                        flag = True

                                    Loop
                                    dr1.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    dr1.Close()
                                    con3.Close()

                                End Try

                                If flag = False Then
                                    con3.Open()
                                    purh = "select * from purchasebranch where baleno =@baleno"
                                    cid1 = New MySqlCommand(purh, con3)
                                    cid1.Parameters.AddWithValue("@baleno", dr5.GetString(5))
                                    dr1 = cid1.ExecuteReader
                                    Try
                                        Do While dr1.Read
                                            cAREA = 0
                                            area1 = 0
                                            rateqty1 = 0
                                            penlty = 0
                                            type1 = dr1.GetString(10)
                                            type1 = type1.Trim

                                            If type1 = "M" Then
                                                type1 = "Meter"
                                            ElseIf type1 = "F" Then
                                                type1 = "Feet"
                                            ElseIf type1 = "I" Then
                                                type1 = "Inch"
                                            ElseIf type1 = "Y" Then
                                                type1 = "Yard"
                                            ElseIf type1 = "P" Then  '25/03/2021

                                                type1 = "Piece"
                                            End If

                                            calculateArea(dr1.GetString(7), type1)
                                            rateqty1 = dr1.GetValue(9)
                                            penlty = dr1.GetValue(11)
                                            area1 = cAREA * rateqty1
                                            amount = amount + (area1 - penlty)

                                        Loop
                                        dr1.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        dr1.Close()
                                        con3.Close()
                                    End Try
                                End If
                            End If
                        End If
                    Loop
                    dr5.Close()
                    con2.Close()
                    ' retqnt counts returned units. It is read into sqty after both return
                    ' branches.
                    retqnt = 0
                    If chk_date.Checked = True Then
                        con4.Open()
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            ' Grade and design do not narrow the return rows read in the first
                            ' branch. @quality and @quality2 both carry the current quality.
                            wstr = "select * from purchase_ret where quality =@quality and quality =@quality2"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            wstr = "select * from purchase_ret where quality =@grade and quality =@quality and quality =@quality2 order by quality "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            wstr = "select * from purchase_ret where quality =@grade and quality =@quality and quality =@quality2 order by quality "
                        End If
                        cid2 = New MySqlCommand(wstr, con4)
                        cid2.Parameters.AddWithValue("@grade", cmbgrade.Text)
                        cid2.Parameters.AddWithValue("@quality", qlt1(h))
                        cid2.Parameters.AddWithValue("@quality2", dr2.GetString(0))
                        ' dr3 keeps con4 busy, so the per-bale return rows are read on con3 and
                        ' the rate lookups on con6.
                        dr3 = cid2.ExecuteReader
                        Try
                            ' retamt is reset inside the Try. A failure to open the reader above
                            ' therefore skips this reset, and the value left by the previous
                            ' quality's clear after its row was added stays in place.
                            retamt = 0

                            Do While dr3.Read
                                ' Column 1 of purchase_ret is the return date and column 3 is
                                ' the bale number.
                                Dim Rdate As String = dr3.GetValue(1)
                                If CheckGreaterMonth(datefrom.Text, Rdate) = True And CheckGreaterMonth(Rdate, dateto.Text) = True Then
                                    ' The bale's return rows are read again, so every return
                                    ' row of the bale adds one to retqnt.
                                    purh = "select * from purchase_ret where baleno =@baleno"
                                    con3.Open()
                                    cid1 = New MySqlCommand(purh, con3)
                                    cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                    dr1 = cid1.ExecuteReader
                                    Try
                                        Do While dr1.Read
                                            rate1 = 0
                                            cAREA = 0
                                            penlty = 0
                                            ' flag is reset for every return row, so the
                                            ' purchasebranch fallback depends only on whether
                                            ' purchase has this bale.
                                            flag = False
                                            retat = 0
                                            type1 = dr1.GetString(10)
                                            type1 = type1.Trim

                                            If type1 = "M" Then
                                                type1 = "Meter"
                                            ElseIf type1 = "F" Then
                                                type1 = "Feet"
                                            ElseIf type1 = "I" Then
                                                type1 = "Inch"
                                            ElseIf type1 = "Y" Then
                                                type1 = "Yard"
                                            ElseIf type1 = "P" Then  '25/03/2021

                                                type1 = "Piece"
                                            End If
                                            ' calculateArea sets cAREA from column 7 of the return
                                            ' row and its unit name. The rate lookups that follow
                                            ' do not touch cAREA, so it still holds this row's
                                            ' area when retat is computed.
                                            calculateArea(dr1.GetString(7), type1)
                                            con6.Open()
                                            rate = 0
                                            ' The rate and the remarks column are read from
                                            ' purchase. remarks is used as the penalty, so a
                                            ' value that cannot convert throws and rate falls
                                            ' back to 0.
                                            purh = "select rate,remarks from purchase where baleno =@baleno"
                                            cid1 = New MySqlCommand(purh, con6)
                                            cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                            drr = cid1.ExecuteReader
                                            Try
                                                Do While drr.Read
                                                    ' If purchase has several rows for the bale, the
                                                    ' rate and remarks of the last row read are used.
                                                    rate = drr.GetValue(0)
                                                    penlty = drr.GetValue(1)
                                                    flag = True
                                                Loop
                                                drr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr.Close()
                                                con6.Close()
                                            End Try
                                            ' When no purchase row has the bale, the rate and
                                            ' penalty come from purchasebranch.
                                            If flag = False Then
                                                con6.Open()
                                                purh = "select rate,remarks from purchasebranch where baleno =@baleno"
                                                cid1 = New MySqlCommand(purh, con6)
                                                cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                                drr = cid1.ExecuteReader
                                                Try
                                                    Do While drr.Read
                                                        rate = drr.GetValue(0)
                                                        penlty = drr.GetValue(1)
                                                    Loop
                                                    drr.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    rate = 0
                                                    drr.Close()
                                                    con6.Close()
                                                End Try
                                            End If
                                            rate1 = rate
                                            ' CInt rounds half to even, so a fractional value is
                                            ' rounded before the penalty is taken off. For
                                            ' example, cAREA 10.5 at rate 5 gives 52.5, which
                                            ' becomes 52.
                                            retat = CInt(cAREA * rate1)
                                            ' retamt adds up the rounded value minus the penalty
                                            ' for every return row of every bale in this
                                            ' quality.
                                            retamt = retamt + (retat - penlty)
                                            ' retqnt goes up by one for each return row handled,
                                            ' whatever its area or value.
                                            retqnt = retqnt + 1

                                        Loop
                                        dr1.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        dr1.Close()
                                        con3.Close()
                                    End Try


                                End If
                            Loop
                            ' dr3 and con4 are closed before the branch-transfer section, which
                            ' reopens con4 for its own reader.
                            dr3.Close()
                            con4.Close()
                        Catch ex As Exception
                            dr3.Close()
                            con4.Close()

                        End Try


                    Else
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            wstr = "select * from purchase_ret where quality =@quality and quality =@quality2"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            ' All three branches build the same query, so grade and design do not
                            ' narrow the returns counted when no date range is set.
                            wstr = "select * from purchase_ret where quality =@quality and quality =@quality2 order by quality "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            wstr = "select * from purchase_ret where quality =@quality and quality =@quality2 order by quality "
                        End If
                        con4.Open()
                        cid2 = New MySqlCommand(wstr, con4)
                        cid2.Parameters.AddWithValue("@quality", qlt1(h))
                        cid2.Parameters.AddWithValue("@quality2", dr2.GetString(0))
                        dr3 = cid2.ExecuteReader
                        Try
                            retamt = 0
                            Do While dr3.Read

                                ' For each return row of the quality, all return rows of its bale
                                ' are read again. So a bale with two return rows appears twice in
                                ' dr3 and adds 2 × 2 = 4 to retqnt.
                                purh = "select * from purchase_ret where baleno =@baleno"
                                con3.Open()
                                cid1 = New MySqlCommand(purh, con3)
                                cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                dr1 = cid1.ExecuteReader
                                Try
                                    Do While dr1.Read
                                        rate1 = 0
                                        cAREA = 0
                                        penlty = 0
                                        retat = 0
                                        flag = False
                                        type1 = dr1.GetString(10)
                                        type1 = type1.Trim

                                        If type1 = "M" Then
                                            type1 = "Meter"
                                        ElseIf type1 = "F" Then
                                            type1 = "Feet"
                                        ElseIf type1 = "I" Then
                                            type1 = "Inch"
                                        ElseIf type1 = "Y" Then
                                            type1 = "Yard"
                                        ElseIf type1 = "P" Then  '25/03/2021

                                            type1 = "Piece"
                                        End If
                                        calculateArea(dr1.GetString(7), type1)
                                        con6.Open()
                                        rate = 0
                                        purh = "select rate,remarks from purchase where baleno =@baleno"
                                        cid1 = New MySqlCommand(purh, con6)
                                        cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                        drr = cid1.ExecuteReader
                                        Try
                                            Do While drr.Read
                                                rate = drr.GetValue(0)
                                                penlty = drr.GetValue(1)
                                                flag = True
                                            Loop
                                            drr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = 0
                                            drr.Close()
                                            con6.Close()
                                        End Try
                                        If flag = False Then

                                            con6.Open()
                                            purh = "select rate,remarks from purchasebranch where baleno =@baleno"
                                            cid1 = New MySqlCommand(purh, con6)
                                            cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                            drr = cid1.ExecuteReader
                                            Try
                                                Do While drr.Read
                                                    rate = drr.GetValue(0)
                                                    penlty = drr.GetValue(1)
                                                Loop
                                                drr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr.Close()
                                                con6.Close()
                                            End Try
                                        End If
                                        rate1 = rate
                                        retat = CInt(cAREA * rate1)
                                        retamt = retamt + (retat - penlty)
                                        retqnt = retqnt + 1
                                    Loop
                                    dr1.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    dr1.Close()
                                    con3.Close()
                                End Try
                            Loop
                            dr3.Close()
                            con4.Close()
                        Catch ex As Exception
                            dr3.Close()
                            con4.Close()

                        End Try
                    End If

                    ' Branch transfers are counted from purchasebranch. btqnt feeds rq and
                    ' btamt feeds amount2.
                    If chk_date.Checked = True Then
                        con4.Open()
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            slt = "select * from purchasebranch where quality =@quality and quality =@quality2"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            slt = "select * from purchasebranch where quality =@quality and quality =@quality2 order by quality "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            slt = "select * from purchasebranch where quality =@quality and quality =@quality2 order by quality "
                        End If
                        ' cid3 reads the quality's purchasebranch rows on con4, which the return
                        ' section has just closed.
                        cid3 = New MySqlCommand(slt, con4)
                        cid3.Parameters.AddWithValue("@quality", qlt1(h))
                        cid3.Parameters.AddWithValue("@quality2", dr2.GetString(0))
                        dr4 = cid3.ExecuteReader
                        Try
                            ' btamt and btqnt are reset before reading, so only this quality's
                            ' branch rows count.
                            btamt = 0
                            btqnt = 0
                            Do While dr4.Read
                                ' Column 3 of each purchasebranch row is the bale number, and it
                                ' is used to read all branch rows of that bale.
                                Dim Rdate As String = dr4.GetValue(1)
                                ' With the date box ticked, a branch row counts only when its
                                ' column 1 date passes both CheckGreaterMonth tests.
                                If CheckGreaterMonth(datefrom.Text, Rdate) = True And CheckGreaterMonth(Rdate, dateto.Text) = True Then
                                    purh = "select * from purchasebranch where baleno =@baleno"
                                    con3.Open()
                                    cid1 = New MySqlCommand(purh, con3)
                                    cid1.Parameters.AddWithValue("@baleno", dr4.GetString(3))
                                    dr1 = cid1.ExecuteReader
                                    Try
                                        Do While dr1.Read
                                            rate1 = 0
                                            cAREA = 0
                                            penlty = 0
                                            flag = False
                                            type1 = dr1.GetString(10)
                                            type1 = type1.Trim

                                            If type1 = "M" Then
                                                type1 = "Meter"
                                            ElseIf type1 = "F" Then
                                                type1 = "Feet"
                                            ElseIf type1 = "I" Then
                                                type1 = "Inch"
                                            ElseIf type1 = "Y" Then
                                                type1 = "Yard"
                                            ElseIf type1 = "P" Then  '25/03/2021

                                                type1 = "Piece"
                                            End If
                                            calculateArea(dr1.GetString(7), type1)

                                            ' For branch transfers the rate and remarks come first
                                            ' from purchasebranch. purchase is read only when no
                                            ' branch row has a rate for the bale.
                                            con6.Open()
                                            rate = 0
                                            purh = "select rate,remarks from purchasebranch where baleno =@baleno"
                                            cid1 = New MySqlCommand(purh, con6)
                                            cid1.Parameters.AddWithValue("@baleno", dr4.GetString(3))
                                            drr = cid1.ExecuteReader
                                            Try
                                                Do While drr.Read
                                                    rate = drr.GetValue(0)
                                                    penlty = drr.GetValue(1)
                                                    flag = True
                                                Loop
                                                drr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr.Close()
                                                con6.Close()
                                            End Try
                                            If flag = False Then
                                                con6.Open()
                                                purh = "select rate,remarks from purchase where baleno =@baleno"
                                                cid1 = New MySqlCommand(purh, con6)
                                                cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                                drr = cid1.ExecuteReader
                                                Try
                                                    Do While drr.Read
                                                        rate = drr.GetValue(0)
                                                        penlty = drr.GetValue(1)

                                                    Loop
                                                    drr.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    rate = 0
                                                    drr.Close()
                                                    con6.Close()
                                                End Try
                                            End If
                                            rate1 = rate
                                            btamt = cAREA * rate1

                                            btamt = btamt + (btamt - penlty)
                                            ' btqnt grows by one for every branch row of every
                                            ' matched bale. It follows the same nested pattern as
                                            ' retqnt, so a bale with two branch rows adds four.
                                            btqnt = btqnt + 1
                                        Loop
                                        dr1.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        dr1.Close()
                                        con3.Close()
                                    End Try
                                End If
                            Loop
                            dr4.Close()
                            con4.Close()
                        Catch ex As Exception
                            dr4.Close()
                            con4.Close()

                        End Try
                    Else
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            slt = "select * from purchasebranch where quality =@quality and quality =@quality2"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            slt = "select * from purchasebranch where quality =@quality and quality =@quality2 order by quality "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            slt = "select * from purchasebranch where quality =@quality and quality =@quality2 order by quality "
                        End If
                        ' With no date box ticked, every branch row of the quality is counted,
                        ' with no date test.
                        con4.Open()
                        cid3 = New MySqlCommand(slt, con4)
                        cid3.Parameters.AddWithValue("@quality", qlt1(h))
                        cid3.Parameters.AddWithValue("@quality2", dr2.GetString(0))
                        dr4 = cid3.ExecuteReader
                        Try
                            btamt = 0
                            btqnt = 0
                            Do While dr4.Read

                                purh = "select * from purchasebranch where baleno =@baleno"
                                con3.Open()
                                cid1 = New MySqlCommand(purh, con3)
                                cid1.Parameters.AddWithValue("@baleno", dr4.GetString(3))
                                dr1 = cid1.ExecuteReader
                                Try
                                    Do While dr1.Read
                                        rate1 = 0
                                        cAREA = 0
                                        penlty = 0
                                        flag = False
                                        type1 = dr1.GetString(10)
                                        type1 = type1.Trim

                                        If type1 = "M" Then
                                            type1 = "Meter"
                                        ElseIf type1 = "F" Then
                                            type1 = "Feet"
                                        ElseIf type1 = "I" Then
                                            type1 = "Inch"
                                        ElseIf type1 = "Y" Then
                                            type1 = "Yard"
                                        ElseIf type1 = "P" Then  '25/03/2021

                                            type1 = "Piece"
                                        End If
                                        calculateArea(dr1.GetString(7), type1)
                                        con6.Open()
                                        rate = 0
                                        purh = "select rate,remarks from purchasebranch where baleno =@baleno"
                                        cid1 = New MySqlCommand(purh, con6)
                                        cid1.Parameters.AddWithValue("@baleno", dr4.GetString(3))
                                        drr = cid1.ExecuteReader
                                        Try
                                            Do While drr.Read
                                                rate = drr.GetValue(0)
                                                penlty = drr.GetValue(1)
                                                flag = True
                                            Loop
                                            drr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = 0
                                            drr.Close()
                                            con6.Close()
                                        End Try
                                        If flag = False Then
                                            con6.Open()
                                            purh = "select rate,remarks from purchase where baleno =@baleno"
                                            cid1 = New MySqlCommand(purh, con6)
                                            cid1.Parameters.AddWithValue("@baleno", dr3.GetString(3))
                                            drr = cid1.ExecuteReader
                                            Try
                                                Do While drr.Read
                                                    rate = drr.GetValue(0)
                                                    penlty = drr.GetValue(1)
                                                Loop
                                                drr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr.Close()
                                                con6.Close()
                                            End Try
                                        End If
                                        rate1 = rate
                                        btamt = cAREA * rate1

                                        btamt = btamt + (btamt - penlty)
                                        btqnt = btqnt + 1
                                    Loop
                                    dr1.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    dr1.Close()
                                    con3.Close()

                                End Try
                            Loop
                            dr4.Close()
                            con4.Close()
                        Catch ex As Exception
                            dr4.Close()
                            con4.Close()

                        End Try
                    End If


                    ' The loop results are copied into the names used to build the report row.
                    ' Each copy is taken after all four sections for this quality have finished.
                    rq = btqnt
                    amount2 = btamt
                    sqty = retqnt
                    rtnamt = retamt
                    ' tempopstock carries the opening count from the finishedstock loop into the
                    ' row's Opstock column.
                    tempopstock = opnstk
                    ' Branch transfers are taken out of the purchase count so they show
                    ' separately as rq.
                    purqnty = brpurqty - btqnt
                    saleqnty = sqty
                    speqnty = rq
                    pqty = Productionqnt
                    ' Price carries the packed value from amount, and is subtracted in the stock
                    ' value below.
                    Price = amount
                    ' u is raised just before the row is built, so the first quality that gets a
                    ' row is numbered 1.
                    u = u + 1
                    _StockSummeryClass = New StockSummeryClass
                    _StockSummeryClass.Companynm = CompanyNam
                    _StockSummeryClass.Companyad = CompanyAddress1
                    ' Qlty holds the running serial number u, and Design holds the quality
                    ' name from qlt1.
                    _StockSummeryClass.Qlty = u
                    _StockSummeryClass.Design = qlt1(h)
                    _StockSummeryClass.Opstock = tempopstock
                    _StockSummeryClass.Purqnty = purqnty
                    ' SaleQnty carries the packed production count pqty.
                    _StockSummeryClass.SaleQnty = pqty
                    ' ProdQnty packs two counts into one string, returns then branch
                    ' transfers. For example, 2 returns and 5 transfers give "2;5".
                    _StockSummeryClass.ProdQnty = sqty & ";" & rq
                    ' Closing stock is opening stock plus purchases plus branch transfers,
                    ' less packed production and returns. Because purqnty already had btqnt
                    ' taken off, the transfer count cancels out: opnstk 10, brpurqty 25, btqnt
                    ' 5 gives purqnty 20, and with pqty 8 and sqty 2 the result is 10 + 20 + 5
                    ' - (8 + 2) = 25.
                    _StockSummeryClass.CloseStock = tempopstock + purqnty + rq - (pqty + sqty)
                    ' Stock value is the bale valuation plus the branch amount, less the
                    ' packed value and the return value, rounded by CInt. For example,
                    ' stockval 50000, amount2 3000, Price 12000 and rtnamt 1500 give 39500.
                    _StockSummeryClass.StockVal = CInt((stockval + amount2) - (Price + rtnamt))

                    ' Both titles used with a date range say "of All Stock", whatever chkAllStock
                    ' is set to.
                    If (chk_date.Checked = True) Then
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then


                            ' The report title is packed into Companyad after the address,
                            ' with ';' between the address, the title and any column heading.
                            _StockSummeryClass.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(of All Stock)  Date From : " & datefrom.Text & " To : " & dateto.Text & ""
                        Else
                            _StockSummeryClass.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & "( of All Stock)    Date From : " & datefrom.Text & " To : " & dateto.Text & ""
                        End If

                    Else
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            If chkAllStock.Checked = True Then
                                ' chkAllStock only changes the title text. It does not change
                                ' which rows are counted.
                                _StockSummeryClass.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(of All Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                            Else
                                _StockSummeryClass.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(All of Current Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."

                            End If
                        Else
                            ' With a grade chosen and no date range, the title always says Current
                            ' Stock, whatever chkAllStock is set to.
                            _StockSummeryClass.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & "  (Current Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."

                        End If

                    End If
                    ' Companynm also carries a second ';'-separated part after the company
                    ' name.
                    _StockSummeryClass.Companynm = CompanyNam & ";" & "Construction "

                    ' sno counts the added rows alongside u, but only u is written into the row.
                    sno = sno + 1
                    ' The row is added only after every field is set, so a failure earlier in this
                    ' quality leaves no partial row in the list.
                    oProduction.Add(_StockSummeryClass)
                    ' Totals are cleared after the row is added, so the next dr2 row starts
                    ' from zero.
                    amount = 0
                    retqnt = 0
                    retamt = 0
                    btqnt = 0
                    btamt = 0
                    tempopstock = 0
                    purqnty = 0
                    pqty = 0
                    sqty = 0
                    rq = 0
                    stockval = 0
                    Price = 0
                    rtnamt = 0
                    amount2 = 0
                    ' tot2 is cleared here together with the other totals before the next dr2 row.
                    tot2 = 0
                Loop
                ' dr2 must be closed here, because the next pass of the For loop runs
                ' ExecuteReader on the same con again.
                dr2.Close()
            Catch ex As Exception
                ' A failure anywhere in this quality's work ends up here. No row is added for the
                ' quality, and the For loop moves on to the next name in qlt1.
                dr2.Close()
            End Try


        Next
        ' The finished list is bound once, after all qualities are read, and ReportViewer1 is
        ' refreshed to show it.
        BindingSource.DataSource = oProduction
        ' RefreshReport redraws the viewer from the bound list. When no quality produced a row,
        ' the list is empty and the report shows no rows.
        ReportViewer1.RefreshReport()
    End Function


End Class
