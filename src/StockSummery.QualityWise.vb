Imports MySql.Data.MySqlClient

Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one report row per quality value found in finishedstock, narrowed by the grade
    ''' (cmbgrade) and design (ComboBox1) boxes, then binds the rows to BindingSource and
    ''' refreshes ReportViewer1. With chk_date ticked, movements are limited by datefrom and
    ''' dateto; otherwise stock pieces are counted from the start of the current April-to-March
    ''' year. The Function has no As clause and no Return, so callers receive Nothing.
    ''' </summary>
    Public Function load_Data_SummeryWise2()
        ' ReportViewer1 is emptied before any query runs. If an exception escapes the Try blocks
        ' further down, for example from the packed quantity conversion, control leaves the method
        ' before BindingSource is set. The viewer then stays blank instead of showing rows from an
        ' earlier run.
        ReportViewer1.Clear()

        Dim oldpur As Integer = 0
        ' rd holds the outer quality list on con for the whole method. r is used first for the
        ' quality check and then for the finishedstock scan on con1. rd11 is reused in turn for
        ' every purchase, purchasebranch, packing date and return lookup, so the Finally blocks
        ' close whichever reader it last held.
        Dim r, rd, rd11 As MySqlDataReader
        ' proddate holds a return or transfer date, read from column 1 as text, before that date
        ' is checked against the range.
        Dim proddate As String
        ' bl receives one StockSummeryClass for each row of rd and is the list bound to
        ' BindingSource at the end. Report rows therefore come out in the order of the outer
        ' query, which is by quality when no filter is chosen.
        Dim bl As New List(Of StockSummeryClass)
        ' lst holds the qualities confirmed for the current outer row, and br holds a label for
        ' each of those entries. Both are cleared at the top of every outer row, so nothing from
        ' the previous quality carries into the For loop.
        Dim lst, br As New List(Of String)

        ' This is the start of the April-to-March year as d/m/yyyy text. Before April the
        ' previous year is used: on 15/02/2025 it gives "01/04/2024", and from April 2025 on
        ' it gives "01/04/2025".
        Dim dtdtt1 As String = "01/04/" & Format(Date.Today, "yyyy")
        Dim dtdtt2 As String = "1/4/" & Format(Date.Today, "yyyy")
        ' Format returns text, and "02" becomes 2 only because implicit conversion is allowed
        ' here.
        Dim curmonth As Integer = Format(Date.Today, "MM")
        If curmonth < 4 Then
            ' The four-digit year text becomes a number here so that subtracting 1 works, for
            ' example "2025" gives 2024. The concatenation on the next lines turns it back into
            ' text.
            Dim prevyer As Integer = Format(Date.Today, "yyyy")
            prevyer = prevyer - 1
            dtdtt1 = "01/04/" & prevyer
            dtdtt2 = "1/4/" & prevyer
        End If
        ' j indexes lst in the For loop, iV numbers the report rows from 1 upward, and totsq
        ' counts the rows appended to bl. All three start at zero once per call, not once per
        ' outer row.
        Dim j As Integer = 0
        Dim iV As Integer = 0
        Dim totsq As Integer = 0

        ' cmd is a single variable reused for the outer query, the quality check, the
        ' finishedstock scan, the packing date lookup and the purchase and return lookups. A
        ' reader opened from an earlier command keeps reading after cmd is pointed at a new
        ' command object.
        Dim cmd As MySqlCommand
        Dim strsql1 As String
        ' Three filter cases are handled. With both boxes empty, every quality is listed. With
        ' both filled, the list narrows to that grade and design. Any other mix, including a
        ' design with no grade, uses the grade filter alone. For example, grade "A1" with no
        ' design gives one row if finishedstock has any A1 pieces, and no rows otherwise.
        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
            strsql1 = "select distinct(quality) from finishedstock order by quality "
        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

            strsql1 = "select distinct(quality) from finishedstock where quality =@grade and Design =@design order by design "

        Else
            strsql1 = "select distinct(quality) from finishedstock where quality =@grade order by quality"
        End If
        ' The same command carries both @grade and @design, whichever query text was chosen. The
        ' parameters are matched by name, so the text decides which of them is actually read.
        cmd = New MySqlCommand(strsql1, con)
        cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
        cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
        ' con must already be open on entry. This method never opens or closes it, and rd
        ' keeps it busy until the outer loop ends.
        rd = cmd.ExecuteReader
        ' Each row read here becomes one report row. Everything inside this loop, from the quality
        ' check to bl.Add, runs once per outer quality. rd stays open on con throughout, which is
        ' why none of the nested lookups can use con.
        Do While rd.Read

            ' The lists are cleared here instead of being created again, so the same List objects
            ' serve the whole call. The number of entries in lst decides how many times the For
            ' loop below runs for this outer row.
            lst.Clear()
            br.Clear()
            Dim strsql As String
            ' This query selects distinct quality with an equality filter, so lst gets at most
            ' one value and the For loop below runs at most once per outer row. If lst comes
            ' back empty, the row is still added with every figure at zero.
            If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                strsql = "select distinct(quality) from finishedstock where quality =@grade and design =@design order by quality "

            ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then

                strsql = "select distinct(quality) from finishedstock where quality =@grade order by quality "
            Else
                ' With no grade chosen, the outer row's own quality is the filter, so with both
                ' boxes empty each outer quality only checks itself. A design chosen with no grade
                ' also lands here, and in that case the design box plays no part in this check.
                strsql = "select distinct(quality) from finishedstock where quality =@quality order by quality"
            End If

            ' Connector/NET allows only one open reader per connection, so each nested query
            ' runs on its own connection (con1 to con6) while the outer readers stay open.
            ' Each of these must be closed when the method starts, because opening a
            ' connection that is already open throws.
            con1.Open()
            ' The check runs on con1 instead of con because rd is still open on con. con1 is
            ' closed again right after the read so that the For loop can reopen it for the
            ' finishedstock scan.
            cmd = New MySqlCommand(strsql, con1)
            cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
            cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
            ' @quality carries the outer row's quality and is used only when no grade is
            ' chosen.
            cmd.Parameters.AddWithValue("@quality", rd.GetValue(0))
            ' Each row read adds one quality to lst. With both boxes filled and at least one
            ' matching piece, lst gets the chosen grade once. With no match, lst stays empty and
            ' the For loop is skipped.
            r = cmd.ExecuteReader
            Do While r.Read
                lst.Add(r.GetString(0))

                If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                    br.Add(cmbgrade.Text)
                Else
                    br.Add(rd.GetString(0))
                End If

            Loop
            ' Closing r and con1 here is required. The first step of each For iteration opens con1
            ' again, and Open on a connection that is already open throws.
            r.Close()
            con1.Close()
            ' These are per-row totals, zeroed for each outer row and summed over the lst
            ' entries. puramount gathers the purchase value of stock pieces, StockValue the
            ' packed value, prodval1 the net branch value, rcnt the opening pieces, rcnt1 the
            ' purchased pieces and packqty the packed quantity.
            Dim StockValue, StockValue1, prodval, prodval1, purval, saleval, puramount, purty As Decimal
            Dim rateap As String
            Dim packqty, returnqty, prodqnty1, saleqty, stockqty, rcnt, rcnt1 As Integer
            ' These variables are declared inside the outer Do loop. A VB local declared in a loop
            ' body without an initializer keeps its value from the previous pass, so these
            ' assignments are what make each outer quality start its totals at zero.
            purval = 0
            returnqty = 0
            prodval1 = 0
            prodqnty1 = 0
            purty = 0
            ' rateap is a String, so assigning False stores the text "False". Later comparisons
            ' with False and assignments of True convert between Boolean and that text.
            rateap = False
            rcnt = 0
            rcnt1 = 0
            packqty = 0
            prodval = 0
            StockValue = 0
            saleqty = 0
            stockqty = 0
            saleval = 0
            puramount = 0

            ' When lst is empty, lst.Count - 1 is -1, the body never runs, and the row is built
            ' from the zeroed totals. Otherwise each entry runs five steps in order: finishedstock
            ' count, packing, purchase returns, branch transfers and branch returns. Each step
            ' adds its figures to the per-row totals.
            For j = 0 To lst.Count - 1

                ' These are per-entry counters: saleqty2 counts opening pieces, cqunt other
                ' pieces and pack the packed quantity. returnqty and purval are also
                ' zeroed here, so after the loop they hold only the last entry's return
                ' figures.
                Dim saleqty2, cqunt, pack As Integer
                ' Like the outer totals, these locals live in the For body and would otherwise
                ' carry the previous entry's counts. Zeroing them here keeps each entry's opening,
                ' purchased and packed counts separate until they are added into rcnt, rcnt1 and
                ' packqty.
                saleqty2 = 0
                cqunt = 0
                pack = 0
                StockValue1 = 0
                returnqty = 0
                purval = 0

                ' con1 was closed after the quality check, so it can be reopened here. It stays
                ' busy with r for the whole finishedstock scan and is closed only after that scan,
                ' before the packing date lookups use con1 again.
                con1.Open()
                Dim strsql21 As String
                If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                    strsql21 = "select * from finishedstock where quality =@grade and design =@design order by quality "

                ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then

                    strsql21 = "select * from finishedstock where quality =@grade order by quality "

                Else

                    ' This case filters by lst(j), the quality confirmed in the check above.
                    ' Unlike the other two cases it has no ORDER BY, so rows arrive in whatever
                    ' order the server returns them. The counting does not depend on that order.
                    strsql21 = "select * from finishedstock where quality=@quality"

                End If

                cmd = New MySqlCommand(strsql21, con1)
                cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                ' Columns 1 and 12 of each row read here are the bale number and the tno value.
                ' Together they key the valuation lookup further down.
                r = cmd.ExecuteReader

                ' Each finishedstock row is one piece. Column 11 holds the date that is
                ' tested. Rows whose column 0 equals OPNSTK are opening stock, and the rest
                ' are purchased stock.
                Do While r.Read

                    ' The range test calls CheckGreaterMonth twice with the arguments swapped. The
                    ' first call passes datefrom.Text before the row date, and the second passes
                    ' the row date before dateto.Text, so the row date is checked against each end
                    ' of the range in turn.
                    If chk_date.Checked = True Then
                        ' A row counts only when both calls return True. And evaluates both
                        ' calls even when the first one is False.
                        If CheckGreaterMonth(datefrom.Text, r.GetValue(11)) = True And CheckGreaterMonth(r.GetValue(11), dateto.Text) = True Then
                            If r.GetString(0) = OPNSTK Or r.GetString(0) = OPNSTK Then
                                saleqty2 += 1
                            Else
                                cqunt += 1
                            End If
                        End If
                    Else
                        ' Without the date filter, only rows that pass the check against the
                        ' year start are counted. The valuation below still runs for every row
                        ' whatever its date.
                        If CheckGreaterMonth(dtdtt1, r.GetString(11)) = True Then
                            If r.GetString(0) = OPNSTK Or r.GetString(0) = OPNSTK Then
                                saleqty2 += 1
                            Else
                                cqunt += 1
                            End If
                        End If
                    End If
                    ' Rows sharing this row's baleno (column 1) and tno (column 12) are
                    ' fetched again, and each is priced from purchase, where column 12 is
                    ' matched against sno.
                    con5.Open()
                    ' prodr is declared inside the row loop, so each finishedstock row gets its
                    ' own reader variable. con5 is opened just above and must be closed again by
                    ' the end of each row before the next row's Open.
                    Dim prodr As MySqlDataReader
                    Try
                        ' Matching on baleno and tno returns the current row plus any other
                        ' finishedstock row carrying the same pair. Each returned row is priced
                        ' separately in the loop below.
                        Dim strsqlbale As String = "select * from finishedstock where baleno =@baleno and tno =@tno"
                        Dim cmd11 As MySqlCommand
                        cmd11 = New MySqlCommand(strsqlbale, con5)
                        cmd11.Parameters.AddWithValue("@baleno", r.GetString(1))
                        cmd11.Parameters.AddWithValue("@tno", r.GetString(12))
                        prodr = cmd11.ExecuteReader

                        ' con3 is opened once per bale row, and the Finally of the Try that
                        ' follows closes it. This lets each pass of this loop open con3 again.
                        Do While prodr.Read
                            con3.Open()
                            Dim strsqlpur As String
                            strsqlpur = "select * from purchase where baleno=@baleno and sno =@sno"
                            Dim cmdpur As MySqlCommand

                            cmdpur = New MySqlCommand(strsqlpur, con3)
                            cmdpur.Parameters.AddWithValue("@baleno", prodr.GetString(1))
                            cmdpur.Parameters.AddWithValue("@sno", prodr.GetValue(12))
                            ' rd11 reads the purchase rows for this bale. Column 7 is the size
                            ' text, column 9 the rate, column 10 the unit code and column 11 the
                            ' penalty. The purchasebranch rows further down are read at the same
                            ' column positions.
                            rd11 = cmdpur.ExecuteReader
                            ' rateap records whether a purchase row was priced for this bale.
                            rateap = False
                            Try
                                Do While rd11.Read
                                    purty = 0
                                    cAREA = 0
                                    ' The date tested here is the sibling row's own date, column
                                    ' 11 of prodr, not the date of the row that started the
                                    ' lookup. A piece can therefore be valued even when the row
                                    ' that led to it was out of range, and the reverse.
                                    If chk_date.Checked = True Then
                                        ' With the date filter, a piece dated outside the
                                        ' range jumps past the pricing and adds nothing to
                                        ' puramount.
                                        If CheckGreaterMonth(datefrom.Text, prodr.GetString(11)) = True And CheckGreaterMonth(prodr.GetString(11), dateto.Text) = True Then
                                        Else
                                            ' GoTo 1 skips the unit mapping, the pricing and the
                                            ' rateap = True line, and lands on the branch fallback
                                            ' test. If no earlier purchase row for this bale was
                                            ' priced, rateap is still False there, and
                                            ' purchasebranch is queried.
                                            GoTo 1
                                        End If
                                    End If
                                    Dim units As String
                                    ' In Connector/NET, GetString throws on a NULL column. The
                                    ' Catch around this loop absorbs the exception, and the
                                    ' Finally closes rd11 and con3, so the remaining purchase rows
                                    ' for this bale add nothing.
                                    units = rd11.GetString(10)
                                    units = units.Trim
                                    ' Column 10 holds a one-letter unit code, and
                                    ' calculateArea receives the full unit name. Any other
                                    ' code, including an empty one, is passed on unchanged
                                    ' apart from trimming.
                                    If units = "M" Then
                                        units = "Meter"
                                    ElseIf units = "F" Then
                                        units = "Feet"
                                    ElseIf units = "I" Then
                                        units = "Inch"
                                    ElseIf units = "Y" Then
                                        units = "Yard"
                                    ElseIf units = "P" Then
                                        units = "Piece"
                                    End If

                                    ' cAREA is not assigned between this call and its use
                                    ' below, so the area has to come from calculateArea, which
                                    ' gets the size text in column 7. It is zeroed beforehand
                                    ' so an earlier row's area cannot carry into this one.
                                    calculateArea(rd11.GetString(7), units)

                                    purty = rd11.GetValue(9)
                                    ' penlty is kept outside this method and is overwritten on
                                    ' every priced row, so the value subtracted just below is the
                                    ' one from the row just read.
                                    penlty = rd11.GetValue(11)
                                    ' A piece's value is area × rate (column 9) less the
                                    ' penalty (column 11). For example, area 12.5 at rate 40
                                    ' with penalty 20 gives 500 − 20 = 480. A NULL rate or
                                    ' penalty fails the conversion, and the Catch then drops
                                    ' the remaining rows of this lookup.
                                    puramount = puramount + (cAREA * purty)
                                    puramount = puramount - penlty

                                    ' rateap becomes True only after a row has been fully priced.
                                    ' A row skipped by the date test leaves it as it was.
                                    rateap = True

1:
                                    ' This test sits inside the purchase loop, so it runs once per
                                    ' purchase row. After a priced row rateap is True and nothing
                                    ' more happens. After a row skipped by the date test, it
                                    ' decides whether purchasebranch is consulted.
                                    If rateap = False Then
                                        ' The fallback runs on con4. In this iteration, the later
                                        ' return and transfer steps open con4 only after this scan
                                        ' has finished.
                                        con4.Open()

                                        strsqlpur = "select * from purchasebranch where baleno=@baleno and sno =@sno"
                                        cmdpur = New MySqlCommand(strsqlpur, con4)
                                        cmdpur.Parameters.AddWithValue("@baleno", prodr.GetString(1))
                                        cmdpur.Parameters.AddWithValue("@sno", prodr.GetValue(12))
                                        rd11 = cmdpur.ExecuteReader
                                        ' Each purchasebranch row is handled like a purchase row.
                                        ' The piece's date is tested against the same range, and
                                        ' then area × rate less penalty is added to puramount.
                                        Do While rd11.Read
                                            If chk_date.Checked = True Then
                                                If CheckGreaterMonth(datefrom.Text, prodr.GetString(11)) = True And CheckGreaterMonth(prodr.GetString(11), dateto.Text) = True Then
                                                Else
                                                    ' GoTo 3 jumps to the end of the loop and skips the
                                                    ' pricing for a piece outside the range, so that
                                                    ' branch row adds nothing.
                                                    GoTo 3
                                                End If
                                            End If
                                            cAREA = 0
                                            purty = 0
                                            units = rd11.GetString(10)
                                            units = units.Trim
                                            If units = "M" Then
                                                units = "Meter"
                                            ElseIf units = "F" Then
                                                units = "Feet"
                                            ElseIf units = "I" Then
                                                units = "Inch"
                                            ElseIf units = "Y" Then
                                                units = "Yard"
                                            ElseIf units = "P" Then
                                                units = "Piece"
                                            End If

                                            calculateArea(rd11.GetString(7), units)

                                            purty = rd11.GetValue(9)
                                            penlty = rd11.GetValue(11)
                                            puramount = puramount + (cAREA * purty)
                                            puramount = puramount - penlty
3:
                                        Loop

                                        rd11.Close()
                                        con4.Close()
                                    End If

                                Loop
                                ' The Finally also runs after this normal path, so Close is called
                                ' twice here. On the exception path, only the Finally calls run.
                                rd11.Close()

                                con3.Close()

                            Catch ex As Exception
                            Finally
                                rd11.Close()
                                con3.Close()
                            End Try

                        Loop
                        ' Once every bale row has been priced, prodr and con5 are closed so that
                        ' the next finishedstock row can reopen con5.
                        prodr.Close()
                        con5.Close()

                    Catch ex As Exception
                        prodr.Close()
                        con5.Close()

                    End Try

                Loop
                r.Close()
                con1.Close()

                ' prodval holds the packed value for this entry only. It starts at zero here, is
                ' filled by the packing loop, and is added to StockValue and zeroed again at the
                ' end of the entry.
                prodval = 0
                purty = 0
                ' Packing rows are read on con2, which is used nowhere else in this method. It can
                ' therefore stay open while con1 and con3 serve the per-row lookups inside the
                ' packing loop.
                con2.Open()
                Dim strsql2 As String

                If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                    strsql2 = "select * from packingdetail where quality =@grade and design =@design order by quality "
                ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then

                    strsql2 = "select * from packingdetail where quality =@grade order by quality "
                Else

                    strsql2 = "select * from packingdetail where Quality=@quality"

                End If

                Dim cmd2 As MySqlCommand = New MySqlCommand(strsql2, con2)
                cmd2.Parameters.AddWithValue("@grade", cmbgrade.Text)
                cmd2.Parameters.AddWithValue("@design", ComboBox1.Text)
                cmd2.Parameters.AddWithValue("@quality", lst.Item(j))
                ' In each packingdetail row, column 14 is the packing list number and column 7 the
                ' packed quantity. Columns 5 and 15 are the bale number and sno used to price the
                ' packed bale.
                Dim r23 As MySqlDataReader = cmd2.ExecuteReader
                Do While r23.Read

                    ' prdt stays empty when there is no packinggeneral row or the lookup
                    ' fails. With the date filter, it also stays empty when no date is in
                    ' range. An empty prdt leaves the packing row neither counted nor valued.
                    Dim prdt As String = ""
                    ' The date lookup on con1 is wrapped so that a missing or unreadable packing
                    ' date skips only this packing row. The Catch closes rd11 and con1, prdt stays
                    ' empty, and the row is left out.
                    Try
                        con1.Open()
                        ' Every packinggeneral row with this list number is read. Without the date
                        ' filter, prdt ends up holding the packingdate of the last row returned.
                        Dim Str22 As String = "select packingdate from packinggeneral where PackingListNo=@plno"

                        cmd = New MySqlCommand(Str22, con1)
                        cmd.Parameters.AddWithValue("@plno", r23.GetString(14))

                        rd11 = cmd.ExecuteReader()
                        Do While rd11.Read

                            If chk_date.Checked = True Then
                                ' With the date filter only in-range dates are kept, and the
                                ' last one read wins.
                                If CheckGreaterMonth(datefrom.Text, rd11.GetString(0)) = True And CheckGreaterMonth(rd11.GetString(0), dateto.Text) = True Then
                                    prdt = rd11.GetString(0)
                                End If
                            Else
                                prdt = rd11.GetString(0)

                            End If
                        Loop
                        rd11.Close()
                        con1.Close()
                    Catch ex As Exception
                        rd11.Close()
                        con1.Close()
                    End Try
                    ' A nonempty prdt is the only gate for counting a packing row. The packed
                    ' quantity and value are then added in one of two nearly identical blocks, one
                    ' for each state of chk_date.
                    If prdt <> "" Then
                        If chk_date.Checked = True Then
                            ' Under the filter, prdt is only ever set to dates that passed this
                            ' same test, so this check passes again for any nonempty prdt.
                            If CheckGreaterMonth(datefrom.Text, prdt) = True And CheckGreaterMonth(prdt, dateto.Text) = True Then
                                ' Column 7 is the packed quantity as text and is converted to
                                ' a number here. This line is outside any Try, so a
                                ' non-numeric value ends the whole method with an exception.
                                pack = pack + r23.GetString(7)

                                ' con3 can be opened here because the earlier uses of it inside
                                ' this For iteration close it in a Finally. The purchase lookup
                                ' for the packed bale opens and closes con3 within this block.
                                con3.Open()
                                Dim strsqlpur As String
                                strsqlpur = "select * from purchase where baleno =@baleno and sno =@sno"
                                cmd = New MySqlCommand(strsqlpur, con3)
                                ' The packed bale is priced by baleno (column 5) and sno
                                ' (column 15), and its value goes to prodval.
                                cmd.Parameters.AddWithValue("@baleno", r23.GetString(5))
                                cmd.Parameters.AddWithValue("@sno", r23.GetString(15))
                                rd11 = cmd.ExecuteReader
                                ' rateap is reset before each packed bale's purchase lookup. The
                                ' purchasebranch fallback below therefore depends only on whether
                                ' this bale found a priced row in purchase.
                                rateap = False
                                Try
                                    ' Each packed bale is valued as area × rate less penalty, the
                                    ' same formula as the finishedstock valuation. The sum goes to
                                    ' prodval, which is later subtracted from the stock value. For
                                    ' example, area 12.5 at rate 40 with penalty 20 takes 480 off.
                                    Do While rd11.Read

                                        purty = 0
                                        cAREA = 0
                                        Dim units As String
                                        units = rd11.GetString(10)
                                        units = units.Trim
                                        If units = "M" Then
                                            units = "Meter"
                                        ElseIf units = "F" Then
                                            units = "Feet"
                                        ElseIf units = "I" Then
                                            units = "Inch"
                                        ElseIf units = "Y" Then
                                            units = "Yard"
                                        ElseIf units = "P" Then
                                            units = "Piece"
                                        End If

                                        calculateArea(rd11.GetString(7), units)

                                        purty = rd11.GetValue(9)
                                        penlty = rd11.GetValue(11)
                                        prodval = prodval + (cAREA * purty)
                                        prodval = prodval - penlty
                                        rateap = True

                                    Loop
                                    rd11.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    rd11.Close()
                                    con3.Close()
                                End Try

                                ' purchasebranch is tried only when no purchase row was
                                ' priced, so a bale present in both tables is priced from
                                ' purchase.
                                If rateap = False Then
                                    ' The fallback reuses con3, which the Finally above has just
                                    ' closed.
                                    con3.Open()
                                    strsqlpur = "select * from purchasebranch where baleno =@baleno and sno =@sno"
                                    cmd = New MySqlCommand(strsqlpur, con3)
                                    cmd.Parameters.AddWithValue("@baleno", r23.GetString(5))
                                    cmd.Parameters.AddWithValue("@sno", r23.GetString(15))
                                    rd11 = cmd.ExecuteReader
                                    Try
                                        Do While rd11.Read
                                            cAREA = 0
                                            purty = 0
                                            Dim units As String
                                            units = rd11.GetString(10)
                                            units = units.Trim
                                            If units = "M" Then
                                                units = "Meter"
                                            ElseIf units = "F" Then
                                                units = "Feet"
                                            ElseIf units = "I" Then
                                                units = "Inch"
                                            ElseIf units = "Y" Then
                                                units = "Yard"
                                            ElseIf units = "P" Then
                                                units = "Piece"
                                            End If

                                            calculateArea(rd11.GetString(7), units)

                                            purty = rd11.GetValue(9)
                                            penlty = rd11.GetValue(11)
                                            prodval = prodval + (cAREA * purty)
                                            prodval = prodval - penlty
                                            rateap = True
                                        Loop
                                        rd11.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        rd11.Close()
                                        con3.Close()
                                    End Try
                                End If
                            End If

                        Else
                            ' Without the date filter, any packing row whose list number has a
                            ' packingdate counts, whatever that date is. For example, a packed
                            ' quantity of "15" adds 15 to pack.
                            pack = pack + r23.GetString(7)

                            con3.Open()
                            Dim strsqlpur As String
                            strsqlpur = "select * from purchase where baleno =@baleno and sno =@sno"
                            cmd = New MySqlCommand(strsqlpur, con3)
                            cmd.Parameters.AddWithValue("@baleno", r23.GetString(5))
                            cmd.Parameters.AddWithValue("@sno", r23.GetString(15))
                            rd11 = cmd.ExecuteReader
                            rateap = False
                            Try
                                Do While rd11.Read
                                    purty = 0
                                    cAREA = 0
                                    Dim units As String
                                    units = rd11.GetString(10)
                                    units = units.Trim
                                    If units = "M" Then
                                        units = "Meter"
                                    ElseIf units = "F" Then
                                        units = "Feet"
                                    ElseIf units = "I" Then
                                        units = "Inch"
                                    ElseIf units = "Y" Then
                                        units = "Yard"
                                    ElseIf units = "P" Then
                                        units = "Piece"
                                    End If

                                    calculateArea(rd11.GetString(7), units)

                                    purty = rd11.GetValue(9)
                                    penlty = rd11.GetValue(11)
                                    prodval = prodval + (cAREA * purty)
                                    prodval = prodval - penlty
                                    rateap = True

                                Loop
                                rd11.Close()
                                con3.Close()
                            Catch ex As Exception
                            Finally
                                rd11.Close()
                                con3.Close()
                            End Try

                            ' This follows the same rule as the dated case: purchasebranch is
                            ' used only when purchase priced nothing.
                            If rateap = False Then
                                con3.Open()
                                strsqlpur = "select * from purchasebranch where baleno =@baleno and sno =@sno"
                                cmd = New MySqlCommand(strsqlpur, con3)
                                cmd.Parameters.AddWithValue("@baleno", r23.GetString(5))
                                cmd.Parameters.AddWithValue("@sno", r23.GetString(15))
                                rd11 = cmd.ExecuteReader
                                Try
                                    Do While rd11.Read
                                        cAREA = 0
                                        purty = 0
                                        Dim units As String
                                        units = rd11.GetString(10)
                                        units = units.Trim
                                        If units = "M" Then
                                            units = "Meter"
                                        ElseIf units = "F" Then
                                            units = "Feet"
                                        ElseIf units = "I" Then
                                            units = "Inch"
                                        ElseIf units = "Y" Then
                                            units = "Yard"
                                        ElseIf units = "P" Then
                                            units = "Piece"
                                        End If

                                        calculateArea(rd11.GetString(7), units)

                                        purty = rd11.GetValue(9)
                                        penlty = rd11.GetValue(11)
                                        prodval = prodval + (cAREA * purty)
                                        ' Unlike the other pricing loops, this one does not set
                                        ' rateap. rateap is reset before the next packed bale's
                                        ' lookup anyway.
                                        prodval = prodval - penlty
                                    Loop
                                    rd11.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    rd11.Close()
                                    con3.Close()
                                End Try
                            End If
                        End If
                    End If
                Loop
                ' Closing r23 and con2 ends the packing step. The next For iteration, if there is
                ' one, reopens con2.
                r23.Close()
                con2.Close()
                r.Close()

                ' Purchase returns are read from purchase_ret for the same quality scope. Each
                ' qualifying return adds one to retqnt and its value to retamt. Both totals are
                ' held outside this method.
                If chk_date.Checked = True Then

                    ' The outer return query runs on con4 and holds it until every return row has
                    ' been handled. con3 and con6 serve the per-return lookups inside it.
                    con4.Open()
                    Dim strsql7 As String
                    If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                        strsql7 = "select *, sno from purchase_ret where quality =@grade and design =@design order by quality "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then

                        strsql7 = "select *, sno from purchase_ret where quality =@grade order by quality "
                    Else

                        strsql7 = "select *, sno from purchase_ret where quality=@quality"

                    End If

                    cmd = New MySqlCommand(strsql7, con4)
                    cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                    cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                    cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                    ' r3 gives one row per return of this quality. Column 1 is read as the return
                    ' date, and columns 3 and 16 as the bale number and sno that identify the
                    ' returned piece.
                    Dim r3 As MySqlDataReader = cmd.ExecuteReader
                    Try
                        Do While r3.Read
                            ' Column 1 of purchase_ret is the return date, and a return
                            ' outside the range adds nothing.
                            proddate = r3.GetValue(1)

                            If CheckGreaterMonth(datefrom.Text, proddate) = True And CheckGreaterMonth(proddate, dateto.Text) = True Then

                                ' The return is looked up again by baleno (column 3) and sno
                                ' (column 16). Each matching row adds one piece to retqnt and
                                ' its value to retamt.
                                strsql7 = "select * from purchase_ret where baleno =@baleno and sno = @sno"

                                ' con3 was closed at the end of the packing step and is closed
                                ' again after each return, so it can be opened once per returned
                                ' row here.
                                con3.Open()
                                cmd = New MySqlCommand(strsql7, con3)
                                cmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                cmd.Parameters.AddWithValue("@sno", r3.GetValue(16))
                                rd11 = cmd.ExecuteReader
                                Try
                                    ' The area comes from the purchase_ret row's own size text
                                    ' (column 7) and unit (column 10). The rate comes from the
                                    ' separate lookups on con6 below, so a return is measured as
                                    ' recorded on the return but priced at the rate stored in
                                    ' purchase or purchasebranch.
                                    Do While rd11.Read
                                        purty = 0
                                        cAREA = 0
                                        Dim units As String
                                        units = rd11.GetString(10)
                                        units = units.Trim
                                        If units = "M" Then
                                            units = "Meter"
                                        ElseIf units = "F" Then
                                            units = "Feet"
                                        ElseIf units = "I" Then
                                            units = "Inch"
                                        ElseIf units = "Y" Then
                                            units = "Yard"
                                        ElseIf units = "P" Then
                                            units = "Piece"
                                        End If

                                        calculateArea(rd11.GetString(7), units)

                                        con6.Open()
                                        ' rate is declared inside the loop. Without the reset
                                        ' below, it would keep the previous return's rate, and a
                                        ' return with no rate row would be priced at that earlier
                                        ' value.
                                        Dim rate As Decimal
                                        ' For a Decimal, Nothing is 0. A missing row, a failed
                                        ' read and a stored rate of 0 therefore all look the
                                        ' same to the check below. When several rows match,
                                        ' the last one read wins.
                                        rate = Nothing

                                        ' Only rate and remarks are selected, and remarks is read
                                        ' into penlty. For returns, the deduction is therefore
                                        ' whatever the remarks column converts to: remarks "25"
                                        ' subtracts 25, and "0" subtracts nothing.
                                        Dim strsqlrate As String = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"

                                        Dim dcmd As MySqlCommand = New MySqlCommand(strsqlrate, con6)
                                        dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                        dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                        Dim dr As MySqlDataReader = dcmd.ExecuteReader()
                                        Try
                                            Do While dr.Read
                                                rate = dr.GetValue(0)
                                                penlty = dr.GetValue(1)

                                            Loop
                                            dr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            ' A failed read, such as remarks that cannot convert
                                            ' to Decimal, sets rate back to 0. That sends the
                                            ' lookup on to purchasebranch, just as if purchase had
                                            ' no row.
                                            rate = Nothing
                                            dr.Close()
                                            con6.Close()

                                        End Try
                                        ' Only a zero result sends the lookup to
                                        ' purchasebranch. A bale with a nonzero rate in
                                        ' purchase is never priced from the branch table. If
                                        ' neither table gives a rate, the return adds no area
                                        ' value.
                                        If rate = 0 Or rate = 0.0D Then
                                            ' Both paths of the Try above close con6, so it can be
                                            ' reopened for the fallback here.
                                            con6.Open()
                                            strsqlrate = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                            dcmd = New MySqlCommand(strsqlrate, con6)
                                            dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                            dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                            dr = dcmd.ExecuteReader()
                                            Try
                                                Do While dr.Read
                                                    rate = dr.GetValue(0)
                                                    penlty = dr.GetValue(1)

                                                Loop
                                                dr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = Nothing
                                                dr.Close()
                                                con6.Close()

                                            End Try
                                        End If
                                        ' purty takes the rate from the last lookup that ran. When
                                        ' that rate is 0, the area contributes nothing to retamt.
                                        purty = rate
                                        ' A return's value is area × rate less penalty, as for
                                        ' purchases. For example, area 3 at rate 100 with no
                                        ' penalty gives 300.
                                        retamt = retamt + (cAREA * purty)
                                        retamt = retamt - penlty
                                        ' retqnt counts pieces, not area. Each purchase_ret row
                                        ' matched by baleno and sno adds 1, whatever its size or
                                        ' unit.
                                        retqnt = retqnt + 1

                                    Loop
                                    rd11.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    rd11.Close()
                                    con3.Close()
                                End Try
                            End If

                        Loop
                        ' r3 and con4 are closed on both paths so that the transfer step below can
                        ' open con4 again. A failure anywhere in this Try ends the return scan for
                        ' this entry but keeps whatever was already added to retqnt and retamt.
                        r3.Close()
                        con4.Close()

                    Catch ex As Exception
                        r3.Close()
                        con4.Close()

                    End Try
                Else

                    ' The undated return step mirrors the dated one without the range test. The
                    ' query text is chosen the same way, but con4 is opened after the text is
                    ' chosen instead of before.
                    Dim strsql7 As String
                    If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                        strsql7 = "select *, sno from purchase_ret where quality =@grade and design =@design order by quality "

                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        strsql7 = "select *, sno from purchase_ret where quality =@grade order by quality "
                    Else

                        strsql7 = "select *, sno from purchase_ret where quality=@quality"

                    End If

                    con4.Open()
                    cmd = New MySqlCommand(strsql7, con4)
                    cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                    cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                    cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                    Dim r3 As MySqlDataReader = cmd.ExecuteReader
                    Try
                        ' Without the date filter, every return of this quality counts
                        ' whatever its date.
                        Do While r3.Read

                            ' Each return is looked up again by its bale and sno. The area, the
                            ' rate lookup order (purchase, then purchasebranch) and the updates to
                            ' retamt and retqnt are the same as in the dated branch.
                            strsql7 = "select * from purchase_ret where baleno =@baleno and sno = @sno"

                            con3.Open()
                            cmd = New MySqlCommand(strsql7, con3)
                            cmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                            cmd.Parameters.AddWithValue("@sno", r3.GetValue(16))
                            rd11 = cmd.ExecuteReader
                            Try
                                Do While rd11.Read
                                    purty = 0
                                    cAREA = 0
                                    Dim units As String
                                    units = rd11.GetString(10)
                                    units = units.Trim
                                    If units = "M" Then
                                        units = "Meter"
                                    ElseIf units = "F" Then
                                        units = "Feet"
                                    ElseIf units = "I" Then
                                        units = "Inch"
                                    ElseIf units = "Y" Then
                                        units = "Yard"
                                    ElseIf units = "P" Then
                                        units = "Piece"
                                    End If

                                    calculateArea(rd11.GetString(7), units)

                                    con6.Open()
                                    Dim rate As Decimal
                                    rate = Nothing

                                    Dim strsqlrate As String = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"

                                    Dim dcmd As MySqlCommand = New MySqlCommand(strsqlrate, con6)
                                    dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                    dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                    Dim dr As MySqlDataReader = dcmd.ExecuteReader()
                                    Try
                                        Do While dr.Read
                                            rate = dr.GetValue(0)
                                            penlty = dr.GetValue(1)

                                        Loop
                                        dr.Close()
                                        con6.Close()
                                    Catch ex As Exception
                                        rate = Nothing
                                        dr.Close()
                                        con6.Close()

                                    End Try
                                    If rate = 0 Or rate = 0.0D Then
                                        con6.Open()
                                        strsqlrate = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                        dcmd = New MySqlCommand(strsqlrate, con6)
                                        dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                        dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                        dr = dcmd.ExecuteReader()
                                        Try
                                            Do While dr.Read
                                                rate = dr.GetValue(0)
                                                penlty = dr.GetValue(1)

                                            Loop
                                            dr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = Nothing
                                            dr.Close()
                                            con6.Close()

                                        End Try
                                    End If
                                    purty = rate
                                    retamt = retamt + (cAREA * purty)
                                    retamt = retamt - penlty
                                    retqnt = retqnt + 1

                                Loop
                                rd11.Close()
                                con3.Close()
                            Catch ex As Exception
                            Finally
                                rd11.Close()
                                con3.Close()
                            End Try
                        Loop
                        r3.Close()
                        con4.Close()

                    Catch ex As Exception
                        r3.Close()
                        con4.Close()

                    End Try
                End If
                '*******************Branch****************************
                If chk_date.Checked = True Then
                    ' Branch transfers come from purchasebranch itself, filtered by quality as
                    ' above. The same columns as in purchase_ret are read: 1 for the date, and 3
                    ' and 16 for the bale number and sno.
                    con4.Open()
                    Dim strsql7 As String
                    If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                        strsql7 = "select * from purchasebranch where quality =@grade and design =@design order by quality "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then

                        strsql7 = "select * from purchasebranch where quality =@grade order by quality "
                    Else

                        strsql7 = "select * from purchasebranch where quality=@quality"

                    End If

                    cmd = New MySqlCommand(strsql7, con4)
                    cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                    cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                    cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                    Dim r3 As MySqlDataReader = cmd.ExecuteReader
                    Try
                        ' With the date filter, only transfers whose column 1 date is in range
                        ' count.
                        Do While r3.Read
                            proddate = r3.GetValue(1)

                            ' A transfer outside the range adds neither pieces nor value. In
                            ' range, each purchasebranch row with the same bale and sno adds one
                            ' to btqnt and its value to btamt.
                            If CheckGreaterMonth(datefrom.Text, proddate) = True And CheckGreaterMonth(proddate, dateto.Text) = True Then

                                strsql7 = "select * from purchasebranch where baleno =@baleno and sno = @sno"

                                con3.Open()
                                cmd = New MySqlCommand(strsql7, con3)
                                cmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                cmd.Parameters.AddWithValue("@sno", r3.GetValue(16))
                                rd11 = cmd.ExecuteReader
                                Try
                                    Do While rd11.Read
                                        purty = 0
                                        cAREA = 0
                                        Dim units As String
                                        units = rd11.GetString(10)
                                        units = units.Trim
                                        If units = "M" Then
                                            units = "Meter"
                                        ElseIf units = "F" Then
                                            units = "Feet"
                                        ElseIf units = "I" Then
                                            units = "Inch"
                                        ElseIf units = "Y" Then
                                            units = "Yard"
                                        ElseIf units = "P" Then
                                            units = "Piece"
                                        End If

                                        calculateArea(rd11.GetString(7), units)

                                        ' The rate lookup for transfers also runs on con6, which
                                        ' is opened and closed around each lookup so it is free
                                        ' again for the next transferred piece.
                                        con6.Open()
                                        Dim rate As Decimal
                                        rate = Nothing

                                        Dim strsqlrate As String = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"

                                        Dim dcmd As MySqlCommand = New MySqlCommand(strsqlrate, con6)
                                        dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                        dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                        Dim dr As MySqlDataReader = dcmd.ExecuteReader()
                                        Try
                                            Do While dr.Read
                                                rate = dr.GetValue(0)
                                                penlty = dr.GetValue(1)

                                            Loop
                                            dr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = Nothing
                                            dr.Close()
                                            con6.Close()

                                        End Try
                                        ' For branch transfers the rate is read from
                                        ' purchasebranch first, and from purchase only when
                                        ' that gives 0. This is the reverse of the order used
                                        ' for purchase returns.
                                        If rate = 0 Or rate = 0.0D Then
                                            con6.Open()
                                            strsqlrate = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                            dcmd = New MySqlCommand(strsqlrate, con6)
                                            dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                            dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                            dr = dcmd.ExecuteReader()
                                            Try
                                                Do While dr.Read
                                                    rate = dr.GetValue(0)
                                                    penlty = dr.GetValue(1)

                                                Loop
                                                dr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = Nothing
                                                dr.Close()
                                                con6.Close()

                                            End Try
                                        End If
                                        purty = rate
                                        ' btamt grows by area × rate less penalty; for example,
                                        ' area 6 at rate 50 with penalty 10 adds 290. btamt later
                                        ' becomes part of prodval1, the net branch value added to
                                        ' the stock value.
                                        btamt = btamt + (cAREA * purty)
                                        btamt = btamt - penlty
                                        ' btqnt counts branch transfer pieces. They are later
                                        ' subtracted from purchased pieces and added back as
                                        ' the net transfer.
                                        btqnt = btqnt + 1

                                    Loop
                                    rd11.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    rd11.Close()
                                    con3.Close()
                                End Try
                            End If

                        Loop
                        r3.Close()
                        con4.Close()

                    Catch ex As Exception
                        r3.Close()
                        con4.Close()

                    End Try
                Else

                    ' Without the date filter, every transfer of this quality is counted. Apart
                    ' from the missing range test, this block matches the dated one and feeds the
                    ' same btqnt and btamt totals.
                    Dim strsql7 As String
                    If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then

                        strsql7 = "select * from purchasebranch where quality =@grade and design =@design order by quality "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then

                        strsql7 = "select * from purchasebranch where quality =@grade order by quality "
                    Else

                        strsql7 = "select * from purchasebranch where quality=@quality"

                    End If

                    con4.Open()
                    cmd = New MySqlCommand(strsql7, con4)
                    cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                    cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                    cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                    Dim r3 As MySqlDataReader = cmd.ExecuteReader
                    Try
                        ' Without the date filter, every branch transfer of this quality
                        ' counts whatever its date.
                        Do While r3.Read

                            strsql7 = "select * from purchasebranch where baleno =@baleno and sno = @sno"

                            con3.Open()
                            cmd = New MySqlCommand(strsql7, con3)
                            cmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                            cmd.Parameters.AddWithValue("@sno", r3.GetValue(16))
                            rd11 = cmd.ExecuteReader
                            Try
                                Do While rd11.Read
                                    purty = 0
                                    cAREA = 0
                                    Dim units As String
                                    units = rd11.GetString(10)
                                    units = units.Trim
                                    If units = "M" Then
                                        units = "Meter"
                                    ElseIf units = "F" Then
                                        units = "Feet"
                                    ElseIf units = "I" Then
                                        units = "Inch"
                                    ElseIf units = "Y" Then
                                        units = "Yard"
                                    ElseIf units = "P" Then
                                        units = "Piece"
                                    End If

                                    calculateArea(rd11.GetString(7), units)

                                    con6.Open()
                                    Dim rate As Decimal
                                    rate = Nothing

                                    Dim strsqlrate As String = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"

                                    Dim dcmd As MySqlCommand = New MySqlCommand(strsqlrate, con6)
                                    dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                    dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                    Dim dr As MySqlDataReader = dcmd.ExecuteReader()
                                    Try
                                        Do While dr.Read
                                            rate = dr.GetValue(0)
                                            penlty = dr.GetValue(1)

                                        Loop
                                        dr.Close()
                                        con6.Close()
                                    Catch ex As Exception
                                        rate = Nothing
                                        dr.Close()
                                        con6.Close()

                                    End Try
                                    If rate = 0 Or rate = 0.0D Then
                                        con6.Open()
                                        strsqlrate = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                        dcmd = New MySqlCommand(strsqlrate, con6)
                                        dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                        dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                        dr = dcmd.ExecuteReader()
                                        Try
                                            Do While dr.Read
                                                rate = dr.GetValue(0)
                                                penlty = dr.GetValue(1)

                                            Loop
                                            dr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = Nothing
                                            dr.Close()
                                            con6.Close()

                                        End Try
                                    End If
                                    purty = rate
                                    btamt = btamt + (cAREA * purty)
                                    btamt = btamt - penlty
                                    btqnt = btqnt + 1

                                Loop
                                rd11.Close()
                                con3.Close()
                            Catch ex As Exception
                            Finally
                                rd11.Close()
                                con3.Close()
                            End Try
                        Loop
                        r3.Close()
                        con4.Close()

                    Catch ex As Exception
                        r3.Close()
                        con4.Close()

                    End Try
                End If

                ' Any failure in this block is swallowed, and the row is still built with
                ' whatever branch return totals were gathered before it.
                Try
                    ' Branch returns are read from purchasebranch_ret. In the dated case, each
                    ' in-range return adds to btqnt and btamt, the same totals as transfers. The
                    ' undated case below adds to retqntbtrtn and retamtbtrtn, which are subtracted
                    ' from the transfers when prodqnty1 and prodval1 are computed.
                    If chk_date.Checked = True Then
                        con4.Open()
                        Dim strsql7 As String
                        If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            strsql7 = "select * from purchasebranch_ret where quality =@grade and design =@design order by quality "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            strsql7 = "select * from purchasebranch_ret where quality =@grade order by quality "
                        Else
                            strsql7 = "select * from purchasebranch_ret where quality=@quality"

                        End If

                        cmd = New MySqlCommand(strsql7, con4)
                        cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                        cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                        cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                        Dim r3 As MySqlDataReader = cmd.ExecuteReader
                        Try
                            Do While r3.Read
                                proddate = r3.GetValue(1)

                                If CheckGreaterMonth(datefrom.Text, proddate) = True And CheckGreaterMonth(proddate, dateto.Text) = True Then

                                    ' For a dated branch return, the piece is looked up again in
                                    ' purchasebranch_ret by bale and sno. Its rate is taken from
                                    ' purchasebranch first and from purchase second, as for
                                    ' transfers.
                                    strsql7 = "select * from purchasebranch_ret where baleno =@baleno and sno = @sno"

                                    con3.Open()
                                    cmd = New MySqlCommand(strsql7, con3)
                                    cmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                    cmd.Parameters.AddWithValue("@sno", r3.GetValue(16))
                                    rd11 = cmd.ExecuteReader
                                    Try
                                        Do While rd11.Read
                                            purty = 0

                                            cAREA = 0
                                            Dim units As String
                                            units = rd11.GetString(10)
                                            units = units.Trim
                                            If units = "M" Then
                                                units = "Meter"
                                            ElseIf units = "F" Then
                                                units = "Feet"
                                            ElseIf units = "I" Then
                                                units = "Inch"
                                            ElseIf units = "Y" Then
                                                units = "Yard"
                                            ElseIf units = "P" Then
                                                units = "Piece"
                                            End If

                                            calculateArea(rd11.GetString(7), units)

                                            con6.Open()
                                            Dim rate As Decimal
                                            rate = Nothing

                                            Dim strsqlrate As String = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"

                                            Dim dcmd As MySqlCommand = New MySqlCommand(strsqlrate, con6)
                                            dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                            dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                            Dim dr As MySqlDataReader = dcmd.ExecuteReader()
                                            Try
                                                Do While dr.Read
                                                    rate = dr.GetValue(0)
                                                    penlty = dr.GetValue(1)

                                                Loop
                                                dr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = Nothing
                                                dr.Close()
                                                con6.Close()

                                            End Try
                                            If rate = 0 Or rate = 0.0D Then
                                                con6.Open()
                                                strsqlrate = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                                dcmd = New MySqlCommand(strsqlrate, con6)
                                                dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                                dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                                dr = dcmd.ExecuteReader()
                                                Try
                                                    Do While dr.Read
                                                        rate = dr.GetValue(0)
                                                        penlty = dr.GetValue(1)

                                                    Loop
                                                    dr.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    rate = Nothing
                                                    dr.Close()
                                                    con6.Close()

                                                End Try
                                            End If
                                            purty = rate
                                            ' For example, with 4 in-range transfers and 1
                                            ' in-range branch return in the same entry, btqnt ends
                                            ' the entry at 5.
                                            btamt = btamt + (cAREA * purty)
                                            btamt = btamt - penlty
                                            btqnt = btqnt + 1

                                        Loop
                                        rd11.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        rd11.Close()
                                        con3.Close()
                                    End Try
                                End If

                            Loop
                            r3.Close()
                            con4.Close()

                        Catch ex As Exception
                            r3.Close()
                            con4.Close()

                        End Try

                    Else

                        ' The undated branch-return step selects from purchasebranch_ret by
                        ' quality, like the dated one.
                        Dim strsql7 As String
                        If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            strsql7 = "select * from purchasebranch_ret where quality =@grade and design =@design order by quality "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            strsql7 = "select * from purchasebranch_ret where quality =@grade order by quality "
                        Else
                            strsql7 = "select * from purchasebranch_ret where quality=@quality"
                        End If
                        con4.Open()
                        cmd = New MySqlCommand(strsql7, con4)
                        cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
                        cmd.Parameters.AddWithValue("@design", ComboBox1.Text)
                        cmd.Parameters.AddWithValue("@quality", lst.Item(j))
                        Dim r3 As MySqlDataReader = cmd.ExecuteReader
                        Try
                            Do While r3.Read

                                ' Here the per-return lookup reads purchasebranch, not
                                ' purchasebranch_ret, so the area comes from the transfer row with
                                ' the same bale and sno. Each matching row adds one to retqntbtrtn
                                ' and its value to retamtbtrtn.
                                strsql7 = "select * from purchasebranch where baleno =@baleno and sno = @sno"

                                con3.Open()
                                cmd = New MySqlCommand(strsql7, con3)
                                cmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                cmd.Parameters.AddWithValue("@sno", r3.GetValue(16))
                                rd11 = cmd.ExecuteReader
                                Try
                                    Do While rd11.Read
                                        purty = 0
                                        cAREA = 0
                                        Dim units As String
                                        units = rd11.GetString(10)
                                        units = units.Trim
                                        If units = "M" Then
                                            units = "Meter"
                                        ElseIf units = "F" Then
                                            units = "Feet"
                                        ElseIf units = "I" Then
                                            units = "Inch"
                                        ElseIf units = "Y" Then
                                            units = "Yard"
                                        ElseIf units = "P" Then
                                            units = "Piece"
                                        End If

                                        calculateArea(rd11.GetString(7), units)

                                        con6.Open()
                                        Dim rate As Decimal
                                        rate = Nothing

                                        Dim strsqlrate As String = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"

                                        Dim dcmd As MySqlCommand = New MySqlCommand(strsqlrate, con6)
                                        dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                        dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                        Dim dr As MySqlDataReader = dcmd.ExecuteReader()
                                        Try
                                            Do While dr.Read
                                                rate = dr.GetValue(0)
                                                penlty = dr.GetValue(1)

                                            Loop
                                            dr.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = Nothing
                                            dr.Close()
                                            con6.Close()

                                        End Try
                                        If rate = 0 Or rate = 0.0D Then
                                            con6.Open()
                                            strsqlrate = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                            dcmd = New MySqlCommand(strsqlrate, con6)
                                            dcmd.Parameters.AddWithValue("@baleno", r3.GetString(3))
                                            dcmd.Parameters.AddWithValue("@sno", r3.GetString(16))
                                            dr = dcmd.ExecuteReader()
                                            Try
                                                Do While dr.Read
                                                    rate = dr.GetValue(0)
                                                    penlty = dr.GetValue(1)

                                                Loop
                                                dr.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = Nothing
                                                dr.Close()
                                                con6.Close()

                                            End Try
                                        End If
                                        purty = rate
                                        ' retamtbtrtn and retqntbtrtn are not declared in this
                                        ' method and are not among the totals zeroed at the end of
                                        ' each entry. Their values therefore carry forward into
                                        ' later entries, later outer rows and later calls.
                                        retamtbtrtn = retamtbtrtn + (cAREA * purty)
                                        retamtbtrtn = retamtbtrtn - penlty
                                        retqntbtrtn = retqntbtrtn + 1

                                    Loop
                                    rd11.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    rd11.Close()
                                    con3.Close()
                                End Try
                            Loop
                            r3.Close()
                            con4.Close()

                        Catch ex As Exception
                            r3.Close()
                            con4.Close()

                        End Try
                    End If
                Catch ex As Exception

                End Try

                '*************************************************

                prodqnty1 = prodqnty1 + (btqnt - retqntbtrtn)
                ' This is the net branch value, transfers less branch returns, kept alongside
                ' the quantity on the line above.
                prodval1 = prodval1 + (btamt - retamtbtrtn)

                returnqty = returnqty + retqnt
                purval = purval + retamt

                ' rcnt, rcnt1 and packqty sum across the lst entries, so with one entry they equal
                ' that entry's counts. For example, 10 opening pieces and 50 other pieces with 4
                ' transfers give rcnt 10 and rcnt1 46.
                rcnt = rcnt + saleqty2

                ' Purchased pieces exclude branch transfers, which reach the report through
                ' prodqnty1 instead.
                rcnt1 = rcnt1 + (cqunt - btqnt)

                saleqty = saleqty + returnqty
                stockqty = stockqty + prodqnty1
                packqty = packqty + pack
                ' StockValue collects each entry's packed value before prodval is zeroed. It is
                ' subtracted from puramount when the row's stock value is set.
                StockValue = StockValue + prodval

                ' These totals are not declared in this method and keep their values between
                ' entries and calls. They are zeroed here so the next quality does not start
                ' with this one's returns and transfers.
                prodval = 0
                retqnt = 0
                retamt = 0
                btqnt = 0
                btamt = 0
            Next

            iV = iV + 1

            ' A new StockSummeryClass is created for each outer row, so bl holds separate objects.
            ' The report reads the fields set below.
            Dim objstok As New StockSummeryClass

            ' Companynm and Companyad are set here and then replaced below. Every path of the
            ' heading If assigns Companyad, and Companynm is reassigned just before the row is
            ' added, so these first values do not reach the report.
            objstok.Companynm = CompanyNam
            objstok.Companyad = CompanyAddress1
            ' Qlty carries the running serial number, starting at 1, and Design carries this
            ' row's quality text.
            objstok.Qlty = iV
            ' The quality text comes from rd, the outer reader. It is the outer row's value even
            ' when the grade box narrowed the inner queries.
            objstok.Design = rd.GetString(0)
            ' Opstock, Purqnty and SaleQnty receive the opening pieces, the purchased pieces less
            ' transfers, and the packed quantity, each summed over this row's lst entries.
            objstok.Opstock = rcnt
            objstok.Purqnty = rcnt1
            objstok.SaleQnty = packqty
            ' Returned pieces and net branch pieces are joined as text with ';', for example
            ' "5;8".
            objstok.ProdQnty = returnqty & ";" & prodqnty1
            ' Closing pieces are opening + purchased − packed − returned + net branch, for
            ' example 10 + 50 − 20 − 5 + 8 = 43. Branch pieces are taken out of purchased and
            ' added back in prodqnty1, so the transfer count cancels and only branch returns
            ' lower the total.
            objstok.CloseStock = rcnt + rcnt1 - packqty - returnqty + prodqnty1
            ' Stock value is purchase value of the pieces − packed value − returned value +
            ' net branch value, for example 10000 − 3000 − 500 + 800 = 7300.
            objstok.StockVal = puramount - StockValue - purval + prodval1

            ' Companyad carries the address and the heading joined by ';'. The heading names
            ' the date range when filtered and today's date otherwise.
            If chk_date.Checked = True Then
                ' The dated heading depends only on whether both boxes are empty. A design chosen
                ' without a grade takes the grade form of the heading with an empty grade name.
                If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                    objstok.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(of All Stock)  Date From : " & datefrom.Text & " To : " & dateto.Text & ""
                Else
                    objstok.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & "( of All Stock)    Date From : " & datefrom.Text & " To : " & dateto.Text & ""
                End If

            Else
                If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                    ' chkAllStock is read only here, so it changes the heading and none of the
                    ' figures.
                    If chkAllStock.Checked = True Then
                        objstok.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(of All Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                    Else
                        objstok.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(All of Current Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                    End If

                Else
                    ' When a grade or design is chosen, the undated heading names only the grade.
                    ' No heading shows the design box.
                    objstok.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & "  (Current Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                End If
            End If

            ' Companynm is replaced here with the company name plus a second ';' part.
            objstok.Companynm = CompanyNam & ";" & "Construction "
            ' The row is added after all its fields are set, so bl receives the finished object.
            bl.Add(objstok)
            ' totsq ends up equal to the number of rows added to bl.
            totsq = totsq + 1
        Loop
        ' Closing rd frees con for its next command, but con itself is left open.
        rd.Close()
        con1.Close()

        ' The list is bound before RefreshReport so the viewer renders these rows.
        ' ReportViewer1 was cleared at the start, so nothing from an earlier run shows in the
        ' meantime.
        BindingSource.DataSource = bl
        ' RefreshReport makes ReportViewer1 render from the data just bound. When bl is empty, for
        ' instance because no quality matches the filters, the report is shown with no rows.
        Me.ReportViewer1.RefreshReport()
    End Function

End Class
