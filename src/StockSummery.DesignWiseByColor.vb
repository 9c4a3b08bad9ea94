Imports MySql.Data.MySqlClient

Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one StockSummeryClass row per colour, honouring the colour and grade filters and the
    ''' optional date range, then binds the list to the report. No value is returned.
    ''' </summary>
    Function load_Data_ColorWise()
        ' The previous report is cleared first so stale rows are not shown while the list is
        ' rebuilt.
        ReportViewer1.Clear()

        ' cmd3 is reused for every nested lookup, while q1 and q2 hold the colour-level
        ' purchase_ret and purchasebranch_ret queries. Each is given a new MySqlCommand before
        ' use, so no parameters carry over from one lookup to the next.
        Dim cmd3, q1, q2 As MySqlCommand
        ' drr is shared by several nested lookups in turn, and each use closes it before the
        ' variable points at the next reader. drr2 serves the rate lookups on con6, drr3 the
        ' purchasebranch lookup on con4, and r1 and r2 the colour-level return queries on con4.
        Dim drr, drr1, drr2, drr3, r1, r2 As MySqlDataReader
        ' dist receives one StockSummeryClass for each colour that reaches the end of the loop
        ' body. It is bound to the report only after the last colour, so a colour that throws is
        ' simply absent from it.
        Dim dist As List(Of StockSummeryClass) = New List(Of StockSummeryClass)
        Dim lst1 As List(Of String) = New List(Of String)
        ' lst holds the colour names from the first query and drives the outer For loop, in the
        ' order given by "order by color".
        Dim lst As List(Of String) = New List(Of String)
        ' qry_desin is rebuilt several times per colour: for the distinct-colour check, the
        ' finishedstock rows and the packingdetail rows, each time through the same three filter
        ' branches. preddate holds a date as text, read from packinggeneral or from column 1 of
        ' the return tables.
        Dim strr, qry, qry_col, qry_desin, qr5, design, preddate, _qry As String
        ' The financial year starts on 1 April, and strr is the lower bound used only when
        ' chk_date is unchecked. From January to March the start belongs to the previous calendar
        ' year, so in month 02 of year Y the block below makes strr "01/04/" & (Y - 1).
        strr = "01/04/" + Format(Date.Today, "yyyy")
        Dim der As String = "1/4/" + Format(Date.Today, "yyyy")
        Dim qryt As String
        Dim currentMonth As Integer
        ' Format returns a two-digit string such as "03", which is converted implicitly to 3.
        currentMonth = Format(Date.Today, "MM")
        Dim k, j, i As Integer
        Dim Tear As Integer


        ' The month is compared as a number, so from April to December strr keeps the current
        ' calendar year.
        If currentMonth < 4 Then
            ' Format gives the year as four-digit text. It is converted implicitly to Integer so
            ' that one can be subtracted, so in a February Tear becomes the previous calendar
            ' year.
            Tear = Format(Date.Today, "yyyy")
            Tear = Tear - 1
            strr = "01/04/" & Tear
            der = "1/4/" & Tear

        End If

        i = 0
        k = 0
        j = 0
        ' ComboBox1 holds the colour filter and cmbgrade the grade (quality) filter. Parameters
        ' for both are added whichever query is chosen.
        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
            ' With no filter set, every distinct colour in finishedstock becomes a report row,
            ' sorted by name.
            qry_col = "select distinct(color) from finishedstock order by color "
        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
            ' With both filters, the chosen colour is returned only if some finishedstock row has
            ' that colour and grade. A combination with no stock therefore gives an empty report.
            qry_col = "select distinct(color) from finishedstock where quality =@quality and color =@color order by color "
        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
            ' With only a grade chosen, every colour that has finishedstock rows of that grade is
            ' listed.
            qry_col = "select distinct(color) from finishedstock where quality =@quality order by color "
        End If
        ' A failed colour query is swallowed and leaves lst with the colours read so far, possibly
        ' none.
        Try
            Dim col1 As MySqlCommand
            ' con is neither opened nor closed in this method, so it must already be open when the
            ' method is called. ExecuteReader on a closed connection throws, the Catch below
            ' swallows it, and lst stays empty.
            col1 = New MySqlCommand(qry_col, con)
            col1.Parameters.AddWithValue("@quality", cmbgrade.Text)
            col1.Parameters.AddWithValue("@color", ComboBox1.Text)

            ' drr1 must be closed before dr5 opens on the same con inside the loop. The Close at
            ' the end of this block does that on the normal path.
            drr1 = col1.ExecuteReader


            lst.Clear()
            lst1.Clear()
            While drr1.Read


                ' GetString throws on a NULL colour. That ends the read early through the empty
                ' Catch, and the colours already read are still processed.
                lst.Add(drr1.GetString(0))
            End While
            drr1.Close()

        Catch ex As Exception
        End Try

        ' Decimal totals hold money values and Integer totals hold piece counts. They are declared
        ' once for the whole method and carried from one colour to the next, so each must be reset
        ' somewhere in the loop before it is reused.
        Dim retsales As Decimal = 0
        Dim purch As Decimal = 0
        Dim prodret As Decimal = 0
        Dim retqty As Integer = 0
        Dim salesamt As Decimal = 0
        Dim qty As Integer = 0
        ' conv is one flag shared by every lookup in the loop. Each place that relies on it sets
        ' it to False before the rows it judges are read. In the finishedstock pass it is only
        ' ever set to True.
        Dim conv As Boolean = False
        Dim opnqty As Integer = 0
        Dim purqty As Integer = 0
        Dim prodqty As Integer = 0
        Dim prodamt As Decimal = 0
        Dim prodrate As Decimal = 0
        Dim product As Decimal = 0
        Dim retcount As Integer = 0
        Dim qtycount As Integer = 0
        Dim closevalue As Decimal = 0
        Dim purchaseamt As Decimal = 0
        Dim closeamt As Decimal = 0
        Dim opnstockqty As Integer = 0
        Dim purchaseqty As Integer = 0
        Dim prodqnt As Integer = 0
        Dim sales As Decimal = 0
        ' i indexes lst. An empty lst skips the loop entirely, and the report is bound with no
        ' rows.
        For i = 0 To lst.Count - 1
            ' With both filters set, lst holds only the chosen colour, so @combo and lst(i) are
            ' the same value. Each query here returns at most one row, so the While below runs at
            ' most once per colour.
            If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                ' With no filter, this query returns lst(i) itself, so each colour is processed
                ' exactly once.
                qry_desin = "select distinct(color) from finishedstock where color =@color order by color "
            ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                qry_desin = "select distinct(color) from finishedstock where quality =@quality and color =@combo order by color "
            ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                ' With only a grade, @color is the colour from lst. The query returns it only if
                ' it has rows of that grade, which the first query already required.
                qry_desin = "select distinct(color) from finishedstock where quality =@quality and color =@color order by color "
            End If
            Dim cmmd6 As MySqlCommand
            ' cmmd6 is reused below for the finishedstock and packingdetail queries, each time
            ' replaced by a new command on a different connection.
            cmmd6 = New MySqlCommand(qry_desin, con)
            cmmd6.Parameters.AddWithValue("@quality", cmbgrade.Text)
            cmmd6.Parameters.AddWithValue("@color", lst(i))
            cmmd6.Parameters.AddWithValue("@combo", ComboBox1.Text)
            Dim dr5 As MySqlDataReader
            ' dr5 stays open on con for the whole colour. Connector/NET allows one open reader per
            ' connection, so every nested query below runs on its own connection (con1 to con6).
            ' Each connection is closed before it is opened again, because Open on a connection
            ' that is already open throws.
            dr5 = cmmd6.ExecuteReader
            ' All the work for one colour runs inside this Try. An exception that no inner Try
            ' catches lands in the Catch at the end of the loop, which closes dr5. That colour's
            ' row is then never added, and the For loop moves on to the next colour.
            Try
                While dr5.Read
                    ' These resets start every colour's counts and values at zero. penlty is not
                    ' declared in this method; it is also reset before each valuation below.
                    design = ""
                    sales = 0
                    opnstockqty = 0
                    retqty = 0
                    retsales = 0
                    prodqnt = 0
                    purchaseqty = 0
                    closeamt = 0
                    penlty = 0
                    ' purchaseamt and closeamt both start at zero per colour, so closeamt ends as
                    ' this colour's purchase value alone.
                    purchaseamt = 0
                    ' con1 is closed at the end of the finishedstock pass, before the packing-date
                    ' lookup opens it again.
                    con1.Open()
                    If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                        qry_desin = "select * from finishedstock where color =@color order by color "
                    ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                        qry_desin = "select * from finishedstock where quality =@quality and color =@combo order by color "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        qry_desin = "select * from finishedstock where quality =@quality and color =@color order by color "
                    End If
                    cmmd6 = New MySqlCommand(qry_desin, con1)
                    cmmd6.Parameters.AddWithValue("@quality", cmbgrade.Text)
                    ' dr5.GetString(0) is the current colour name, so only that colour's
                    ' finishedstock rows are read.
                    cmmd6.Parameters.AddWithValue("@color", dr5.GetString(0))
                    cmmd6.Parameters.AddWithValue("@combo", ComboBox1.Text)
                    Dim drr90 As MySqlDataReader
                    ' drr90 stays open on con1 for the whole finishedstock pass. Meanwhile the
                    ' purchase lookups for each row run on con5, con3 and con4.
                    drr90 = cmmd6.ExecuteReader

                    While drr90.Read
                        ' design ends up as column 2 of the last finishedstock row read for the
                        ' colour, unless a purchasebranch row overwrites it with its column 5.
                        design = drr90.GetString(2)
                        If chk_date.Checked = True Then
                            ' VB And evaluates both CheckGreaterMonth calls. The row counts only
                            ' when both accept it, with datefrom passed first and dateto passed
                            ' last.
                            If CheckGreaterMonth(datefrom.Text, drr90.GetValue(11)) And CheckGreaterMonth(drr90.GetValue(11), dateto.Text) = True Then
                                ' Each finishedstock row is one piece; no quantity column is read.
                                ' A row whose first column equals OPNSTK counts as opening stock,
                                ' and every other accepted row counts as a purchase.
                                If drr90.GetString(0) = OPNSTK Or drr90.GetString(0) = OPNSTK Then
                                    opnstockqty = opnstockqty + 1
                                Else
                                    purchaseqty = purchaseqty + 1
                                End If
                            End If
                        Else
                            ' Without a date range, the same lower-bound test is used with the
                            ' financial year start strr and no upper bound.
                            If CheckGreaterMonth(strr, drr90.GetString(11)) = True Then
                                If drr90.GetString(0) = OPNSTK Or drr90.GetString(0) = OPNSTK Then
                                    opnstockqty = opnstockqty + 1
                                Else
                                    purchaseqty = purchaseqty + 1
                                End If
                            End If
                        End If

                        ' rate is declared inside the row loop, so each finishedstock row starts
                        ' from a rate of 0.
                        Dim rate As Decimal = 0
                        ' con5, con3 and con4 are each opened and closed inside the loop body that
                        ' uses them, so every iteration finds them closed.
                        con5.Open()
                        ' Each finishedstock row is matched again by baleno (column 1) and tno
                        ' (column 12). That column 12 value then serves as sno when looking up the
                        ' purchase row below.
                        qr5 = "select * from finishedstock where baleno =@baleno and tno =@tno"
                        Dim purq As MySqlCommand
                        ' purq runs on con5 because drr90 still holds con1 open.
                        purq = New MySqlCommand(qr5, con5)
                        ' Columns 1 and 12 of the current finishedstock row are bound here. If
                        ' several finishedstock rows share the same baleno and tno, each of them
                        ' reads all of those rows back. With two such rows, the matching purchase
                        ' rows are valued four times.
                        purq.Parameters.AddWithValue("@baleno", drr90.GetString(1))
                        purq.Parameters.AddWithValue("@tno", drr90.GetString(12))
                        Dim purdre As MySqlDataReader
                        purdre = purq.ExecuteReader

                        While purdre.Read
                            ' con3 is opened once per re-read finishedstock row and closed after
                            ' its purchase rows are read, so the next purdre row can open it
                            ' again.
                            con3.Open()
                            qry = "select * from purchase where baleno=@baleno and sno =@sno"
                            cmd3 = New MySqlCommand(qry, con3)
                            cmd3.Parameters.AddWithValue("@baleno", purdre.GetString(1))
                            cmd3.Parameters.AddWithValue("@sno", purdre.GetValue(12))
                            drr = cmd3.ExecuteReader
                            ' Every purchase row with this baleno and sno adds to purchaseamt, so
                            ' several purchase rows for one bale all count.
                            While drr.Read
                                ' The purchase value gets a date test only when chk_date is
                                ' checked. An out-of-range row jumps to NextPurchase without
                                ' adding to purchaseamt.
                                If chk_date.Checked = True Then
                                    ' The date tested is column 11 of the re-read finishedstock
                                    ' row (purdre), not a date on the purchase row. Every purchase
                                    ' row of one lookup therefore passes or fails together.
                                    If CheckGreaterMonth(datefrom.Text, purdre.GetString(11)) And CheckGreaterMonth(purdre.GetString(11), dateto.Text) = True Then
                                    Else
                                        GoTo NextPurchase
                                    End If
                                End If

                                ' cAREA and rate are cleared before each row so no area or rate
                                ' from the previous row carries into this one.
                                cAREA = 0.0
                                rate = 0
                                ' Single-letter unit codes are expanded to the names passed to
                                ' calculateArea. Any other code is passed on trimmed but otherwise
                                ' unchanged.
                                Dim units As String = drr.GetString(10)
                                ' Trim removes surrounding spaces from the stored code, so a
                                ' padded value such as "M " still matches.
                                units = units.Trim()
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


                                ' calculateArea receives column 7 of the purchase row as text,
                                ' together with the unit name. The area is then read back from
                                ' cAREA.
                                calculateArea(drr.GetString(7), units)
                                ' GetValue returns Object, and the assignment converts it
                                ' implicitly to Decimal. A NULL rate arrives as DBNull, whose
                                ' conversion throws. No inner Try surrounds this line, so the
                                ' outer Catch ends the current colour.
                                rate = drr.GetValue(9)
                                penlty = drr.GetValue(11)
                                ' A row's value is area times rate minus penlty (column 11). For
                                ' example, area 12.5 at rate 40 with penlty 50 adds 450. closeamt
                                ' mirrors the running total.
                                purch = cAREA * rate
                                purchaseamt = purchaseamt + (purch - penlty)
                                closeamt = purchaseamt
                                ' conv records that the purchase table supplied a value, so the
                                ' purchasebranch lookup after NextPurchase is skipped.
                                conv = True
' NextPurchase is a label inside the purchase loop. A date-rejected purchase row jumps here and
' still passes through the conv test below before the loop reads the next purchase row.
NextPurchase:
                                ' This test runs inside the purchase While loop, once per purchase
                                ' row, after that row was either valued or skipped by the date
                                ' test.
                                If conv = False Then
                                    ' con4 is opened and closed within one purchase row, so it is
                                    ' closed again before the next row or the return passes open
                                    ' it.
                                    con4.Open()
                                    qry = "select * from purchasebranch where baleno=@baleno and sno =@sno"
                                    cmd3 = New MySqlCommand(qry, con4)
                                    cmd3.Parameters.AddWithValue("@baleno", purdre.GetString(1))
                                    cmd3.Parameters.AddWithValue("@sno", purdre.GetValue(12))
                                    ' drr is still open on con3 while this runs, which is why the
                                    ' branch lookup needs its own connection, con4.
                                    drr3 = cmd3.ExecuteReader
                                    While drr3.Read
                                        If chk_date.Checked = True Then
                                            ' As on the purchase path, the branch rows are
                                            ' date-tested on the re-read finishedstock row's
                                            ' column 11, so all rows of one lookup pass or fail
                                            ' together.
                                            If CheckGreaterMonth(datefrom.Text, purdre.GetString(11)) And CheckGreaterMonth(purdre.GetString(11), dateto.Text) = True Then
                                            Else
                                                ' NextBranch is the last line of the loop body, so
                                                ' this GoTo skips the valuation and moves on to the
                                                ' next purchasebranch row.
                                                GoTo NextBranch
                                            End If
                                        End If

                                        cAREA = 0.0
                                        rate = 0
                                        units = drr3.GetString(10)
                                        units = units.Trim()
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


                                        calculateArea(drr3.GetString(7), units)
                                        rate = drr3.GetValue(9)
                                        penlty = drr3.GetValue(11)
                                        purch = cAREA * rate
                                        ' Branch rows add to purchaseamt by the same rule as
                                        ' purchase rows: area times rate minus penlty.
                                        purchaseamt = purchaseamt + (purch - penlty)
                                        closeamt = purchaseamt

                                        design = drr3.GetString(5)
NextBranch:
                                    End While
                                    drr3.Close()
                                    con4.Close()
                                End If
                            End While
                            drr.Close()
                            con3.Close()
                        End While
                        purdre.Close()
                        con5.Close()

                    End While
                    drr90.Close()
                    con1.Close()
                    ' Packed quantity and value come from packingdetail. A row counts only if its
                    ' packing list has a date in packinggeneral, and, with chk_date, that date is
                    ' in range.
                    con2.Open()
                    ' prodamt is reset here, so the packed value covers only this colour's
                    ' packingdetail rows.
                    prodamt = 0


                    If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                        ' With no filter, packingdetail is read for the colour alone, with no
                        ' grade condition.
                        qry_desin = "select * from packingdetail where color =@color"
                    ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                        ' With both filters the grade is also required. @color takes the colour
                        ' from dr5, which equals ComboBox1.Text in this case.
                        qry_desin = "select * from packingdetail where quality =@quality and color =@color order by color "
                    ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                        qry_desin = "select * from packingdetail where quality =@quality and color =@color order by color "


                    End If
                    cmmd6 = New MySqlCommand(qry_desin, con2)
                    cmmd6.Parameters.AddWithValue("@quality", cmbgrade.Text)
                    cmmd6.Parameters.AddWithValue("@color", dr5.GetString(0))
                    Dim drrr2 As MySqlDataReader
                    ' drrr2 walks the colour's packingdetail rows. Column 14 links each row to
                    ' packinggeneral, and columns 5 and 15 link it to a purchase or purchasebranch
                    ' row.
                    drrr2 = cmmd6.ExecuteReader

                    ' preddate stays empty when the list number (column 14) has no header row or
                    ' no accepted date, and the row is then skipped. With several header rows, the
                    ' last accepted date wins.
                    While drrr2.Read
                        preddate = ""
                        Try
                            ' con1 was closed after the finishedstock pass, so it can be opened
                            ' here. It is opened and closed once per packingdetail row.
                            con1.Open()
                            qry = "select packingdate from packinggeneral where PackingListNo=@listno"
                            ' cmd3 runs on con1 because drrr2 holds con2 open for the whole loop.
                            cmd3 = New MySqlCommand(qry, con1)
                            cmd3.Parameters.AddWithValue("@listno", drrr2.GetString(14))
                            drr = cmd3.ExecuteReader

                            While drr.Read
                                If chk_date.Checked = True Then
                                    If CheckGreaterMonth(datefrom.Text, drr.GetString(0)) And CheckGreaterMonth(drr.GetString(0), dateto.Text) = True Then
                                        preddate = drr.GetString(0)

                                    End If
                                Else
                                    preddate = drr.GetString(0)
                                End If
                            End While
                            drr.Close()
                            con1.Close()

                        Catch ex As Exception
                            ' con1 is closed even after a failure so the next packing row can open
                            ' it again.
                            drr.Close()
                            con1.Close()
                        End Try
                        If preddate <> "" Then

                            Dim prode As Decimal = 0


                            If chk_date.Checked = True Then
                                ' With chk_date, preddate was kept only after passing this same
                                ' test, so every row that reaches it passes again.
                                If CheckGreaterMonth(datefrom.Text, preddate) And CheckGreaterMonth(preddate, dateto.Text) = True Then

                                    ' Column 7 text is added through implicit conversion.
                                    ' Non-numeric text throws here, outside the inner Try blocks,
                                    ' so the outer Catch ends the current colour and its row is
                                    ' never added.
                                    prodqnt = prodqnt + drrr2.GetString(7)
                                    ' con3 is opened per packing row. The Finally below makes sure
                                    ' it is closed before the purchasebranch fallback or the next
                                    ' packing row opens it.
                                    con3.Open()
                                    qry = "select * from purchase where baleno =@baleno and sno =@sno"
                                    cmd3 = New MySqlCommand(qry, con3)
                                    cmd3.Parameters.AddWithValue("@baleno", drrr2.GetString(5))
                                    ' The packed item is priced from the purchase row whose baleno
                                    ' and sno match packingdetail columns 5 and 15.
                                    cmd3.Parameters.AddWithValue("@sno", drrr2.GetString(15))
                                    drr = cmd3.ExecuteReader

                                    ' A failure while reading is swallowed here. Rows valued
                                    ' before it stay in prodamt, and conv keeps the value it had
                                    ' reached.
                                    Try
                                        ' conv is reset here so the branch fallback depends only
                                        ' on this bale's purchase rows.
                                        conv = False
                                        While drr.Read
                                            cAREA = 0.0
                                            prodrate = 0
                                            prode = 0
                                            penlty = 0

                                            Dim units As String = drr.GetString(10)
                                            units = units.Trim()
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


                                            ' calculateArea gets column 7 and the unit of the
                                            ' purchase row, not of packingdetail.
                                            calculateArea(drr.GetString(7), units)
                                            prode = drr.GetValue(9)
                                            penlty = drr.GetValue(11)
                                            ' Each matching purchase row adds area times rate
                                            ' minus penlty to prodamt. For example, area 8 at rate
                                            ' 25 with penlty 20 adds 180.
                                            prodrate = cAREA * prode
                                            prodamt = prodamt + (prodrate - penlty)
                                            conv = True

                                        End While
                                        ' The Finally closes again after this normal close. Close
                                        ' on an already closed reader or connection does not
                                        ' throw, so con3 always ends up closed.
                                        drr.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        drr.Close()
                                        con3.Close()
                                    End Try
                                    ' purchasebranch is consulted only when purchase returned no
                                    ' row for this baleno and sno (packingdetail columns 5 and
                                    ' 15).
                                    If conv = False Then
                                        ' The Finally above closed con3, so it can be opened again
                                        ' for the branch lookup.
                                        con3.Open()
                                        qry = "select * from purchasebranch where baleno =@baleno and sno =@sno"
                                        cmd3 = New MySqlCommand(qry, con3)
                                        cmd3.Parameters.AddWithValue("@baleno", drrr2.GetString(5))
                                        cmd3.Parameters.AddWithValue("@sno", drrr2.GetString(15))
                                        ' Branch rows are valued the same way but do not set conv,
                                        ' which is reset before the next packing row is judged.
                                        drr = cmd3.ExecuteReader
                                        Try

                                            While drr.Read
                                                cAREA = 0.0
                                                prode = 0
                                                prodrate = 0
                                                penlty = 0


                                                Dim units As String = drr.GetString(10)
                                                units = units.Trim()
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


                                                calculateArea(drr.GetString(7), units)

                                                prode = drr.GetValue(9)
                                                penlty = drr.GetValue(11)
                                                prodrate = cAREA * prode
                                                prodamt = prodamt + (prodrate - penlty)

                                            End While
                                            drr.Close()
                                            con3.Close()
                                        Catch ex As Exception
                                        Finally
                                            drr.Close()
                                            con3.Close()
                                        End Try
                                    End If
                                End If

                            Else
                                ' Without chk_date, every packingdetail row whose list has a
                                ' packinggeneral date is counted, whatever that date is.
                                prodqnt = prodqnt + drrr2.GetString(7)
                                con3.Open()
                                qry = "select * from purchase where baleno =@baleno and sno =@sno"
                                cmd3 = New MySqlCommand(qry, con3)
                                cmd3.Parameters.AddWithValue("@baleno", drrr2.GetString(5))
                                cmd3.Parameters.AddWithValue("@sno", drrr2.GetString(15))
                                drr = cmd3.ExecuteReader
                                ' conv is reset after ExecuteReader but before the first Read, so
                                ' it still judges only this bale's purchase rows.
                                conv = False
                                Try

                                    While drr.Read
                                        prode = 0
                                        prodrate = 0
                                        cAREA = 0.0
                                        penlty = 0

                                        Dim units As String = drr.GetString(10)
                                        units = units.Trim()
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


                                        calculateArea(drr.GetString(7), units)
                                        prode = drr.GetValue(9)
                                        penlty = drr.GetValue(11)
                                        prodrate = cAREA * prode
                                        prodamt = prodamt + (prodrate - penlty)
                                        conv = True
                                    End While
                                    drr.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    drr.Close()
                                    con3.Close()
                                End Try

                                ' As in the dated branch, purchasebranch is read only when
                                ' purchase gave no row for this bale.
                                If conv = False Then
                                    con3.Open()
                                    qry = "select * from purchasebranch where baleno =@baleno and sno =@sno"
                                    cmd3 = New MySqlCommand(qry, con3)
                                    cmd3.Parameters.AddWithValue("@baleno", drrr2.GetString(5))
                                    cmd3.Parameters.AddWithValue("@sno", drrr2.GetString(15))
                                    drr = cmd3.ExecuteReader
                                    Try

                                        While drr.Read
                                            cAREA = 0.0
                                            prodrate = 0
                                            prode = 0
                                            penlty = 0


                                            Dim units As String = drr.GetString(10)
                                            units = units.Trim()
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


                                            calculateArea(drr.GetString(7), units)

                                            prode = drr.GetValue(9)
                                            penlty = drr.GetValue(11)
                                            prodrate = cAREA * prode
                                            prodamt = prodamt + (prodrate - penlty)

                                        End While
                                        drr.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        drr.Close()
                                        con3.Close()
                                    End Try
                                End If

                            End If
                        End If

                    End While
                    ' drrr2 and con2 are closed only after the last packing row, because the
                    ' reader must stay open while the loop reads it.
                    drrr2.Close()
                    con2.Close()

                    ' retqnt and retamt total purchase_ret pieces and value for this colour. With
                    ' chk_date, the date test uses column 1 of purchase_ret.
                    retqnt = 0
                    If chk_date.Checked = True Then
                        ' con4 was closed at the end of each purchase-row lookup, so it is free to
                        ' carry the purchase_ret reader for this colour.
                        con4.Open()
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            ' The colour comes from dr5, as in the other passes. With only a grade
                            ' set, the same query text as the both-filter branch is used.
                            qryt = "select *, sno from purchase_ret where color =@color"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            qryt = "select *, sno from purchase_ret where quality =@quality and color =@color order by color "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            qryt = "select *, sno from purchase_ret where quality =@quality and color =@color order by color "
                        End If

                        q1 = New MySqlCommand(qryt, con4)
                        q1.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        q1.Parameters.AddWithValue("@color", dr5.GetString(0))
                        ' r1 stays open on con4 for the whole return pass. The nested lookups
                        ' therefore use con3 and con6.
                        r1 = q1.ExecuteReader
                        Try
                            ' retamt is reset once per colour, just before the return rows are
                            ' summed.
                            retamt = 0

                            While r1.Read
                                ' Column 1 is converted to text and tested against the date range.
                                ' A return row outside the range adds neither pieces nor value.
                                preddate = r1.GetValue(1)
                                If CheckGreaterMonth(datefrom.Text, preddate) And CheckGreaterMonth(preddate, dateto.Text) = True Then
                                    ' Each return row is matched again by baleno (column 3) and
                                    ' sno (column 16), and every matching row counts as one
                                    ' returned piece.
                                    qry = "select * from purchase_ret where baleno =@baleno and sno = @sno"
                                    ' con3 is opened per accepted return row and closed in the
                                    ' Finally below, ready for the next row.
                                    con3.Open()
                                    cmd3 = New MySqlCommand(qry, con3)
                                    cmd3.Parameters.AddWithValue("@baleno", r1.GetString(3))
                                    cmd3.Parameters.AddWithValue("@sno", r1.GetValue(16))
                                    ' drr reads on con3 while r1 holds con4 open.
                                    drr = cmd3.ExecuteReader
                                    Try
                                        While drr.Read
                                            ' retack takes the rate looked up for this return row,
                                            ' which is then multiplied by the area.
                                            Dim retack As Decimal = 0
                                            cAREA = 0.0
                                            penlty = 0
                                            ' conv and retat are reset for each re-read return
                                            ' row, so every row looks up its own rate.
                                            conv = False
                                            retat = 0
                                            Dim units As String = drr.GetString(10)
                                            units = units.Trim()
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

                                            ' The area comes from the return row's own column 7
                                            ' and unit. The rate comes from the purchase tables.
                                            calculateArea(drr.GetString(7), units)
                                            ' The rate comes from the purchase row for the same
                                            ' bale and sno, falling back to purchasebranch when
                                            ' there is none. If neither table has a row, rate and
                                            ' penlty stay 0 and the piece is counted with no
                                            ' value.
                                            con6.Open()
                                            Dim rate As Decimal = 0
                                            qry = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                            cmd3 = New MySqlCommand(qry, con6)
                                            cmd3.Parameters.AddWithValue("@baleno", r1.GetString(3))
                                            cmd3.Parameters.AddWithValue("@sno", r1.GetString(16))
                                            ' drr2 reads on con6 while drr holds con3 and r1 holds
                                            ' con4, so three readers are open at once on three
                                            ' connections.
                                            drr2 = cmd3.ExecuteReader
                                            Try
                                                ' If several purchase rows match, the last one read
                                                ' supplies rate and penlty.
                                                While drr2.Read
                                                    rate = drr2.GetValue(0)
                                                    ' remarks is converted to Decimal implicitly.
                                                    ' Non-numeric text throws, the Catch sets rate to 0,
                                                    ' and the piece is still counted.
                                                    penlty = drr2.GetValue(1)
                                                    conv = True
                                                End While
                                                drr2.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                ' A failed rate read sets rate to 0. conv keeps its
                                                ' value, so the branch table is tried only if no
                                                ' purchase row had been read.
                                                rate = 0
                                                drr2.Close()
                                                con6.Close()
                                            End Try

                                            ' If purchasebranch has no row either, rate stays 0. A
                                            ' branch row that is found overwrites both rate and
                                            ' penlty.
                                            If conv = False Then
                                                con6.Open()
                                                qry = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                                cmd3 = New MySqlCommand(qry, con6)
                                                cmd3.Parameters.AddWithValue("@baleno", r1.GetString(3))
                                                cmd3.Parameters.AddWithValue("@sno", r1.GetString(16))
                                                drr2 = cmd3.ExecuteReader
                                                Try
                                                    ' As with purchase, the last matching branch row
                                                    ' supplies the values.
                                                    While drr2.Read
                                                        rate = drr2.GetValue(0)
                                                        penlty = drr2.GetValue(1)

                                                    End While
                                                    drr2.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    rate = 0
                                                    drr2.Close()
                                                    con6.Close()
                                                End Try
                                            End If
                                            retack = rate

                                            ' Convert.ToInt32 rounds to the nearest whole number,
                                            ' with halves going to even. Area 12.5 at rate 30
                                            ' gives 375, 2.5 gives 2 and 3.5 gives 4, so return
                                            ' values are whole amounts. A product beyond Int32
                                            ' throws OverflowException, which the empty Catch
                                            ' below swallows, ending this bale's remaining rows.
                                            retat = Convert.ToInt32(cAREA * retack)

                                            ' For example, retat 375 with penlty 25 adds 350 to
                                            ' retamt.
                                            retamt = retamt + (retat - penlty)
                                            retqnt = retqnt + 1

                                        End While

                                        drr.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        drr.Close()
                                        con3.Close()

                                    End Try

                                End If
                            End While
                            ' r1 and con4 are closed here on success and in the Catch on failure,
                            ' so con4 is free for the branch-return pass below.
                            r1.Close()
                            con4.Close()
                        Catch ex As Exception
                            r1.Close()
                            con4.Close()

                        End Try
                    Else

                        ' Without chk_date, every purchase_ret row for the colour is counted, with
                        ' no financial-year bound.
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            qryt = "select *, sno from purchase_ret where color =@color"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            qryt = "select *, sno from purchase_ret where quality =@quality and color =@color order by color "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            qryt = "select *, sno from purchase_ret where quality =@quality and color =@color order by color "

                        End If
                        ' con4 carries r1 for the whole pass, while con3 and con6 serve the nested
                        ' lookups.
                        con4.Open()
                        q1 = New MySqlCommand(qryt, con4)
                        q1.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        q1.Parameters.AddWithValue("@color", dr5.GetString(0))
                        r1 = q1.ExecuteReader
                        Try
                            retamt = 0

                            While r1.Read
                                ' Each outer return row re-reads every row with its baleno and
                                ' sno. Two purchase_ret rows sharing both values therefore add 4
                                ' to retqnt, not 2.
                                qry = "select * from purchase_ret where baleno =@baleno and sno = @sno"
                                con3.Open()
                                cmd3 = New MySqlCommand(qry, con3)
                                cmd3.Parameters.AddWithValue("@baleno", r1.GetString(3))
                                cmd3.Parameters.AddWithValue("@sno", r1.GetValue(16))
                                drr = cmd3.ExecuteReader

                                Try
                                    ' Each re-read row is valued as in the dated pass: area from
                                    ' its own columns, rate and penlty from purchase, or else from
                                    ' purchasebranch.
                                    While drr.Read
                                        Dim retack As Decimal = 0
                                        cAREA = 0.0
                                        penlty = 0
                                        retat = 0
                                        conv = False

                                        Dim units As String = drr.GetString(10)
                                        units = units.Trim()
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

                                        calculateArea(drr.GetString(7), units)
                                        con6.Open()
                                        Dim rate As Decimal = 0
                                        qry = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                        cmd3 = New MySqlCommand(qry, con6)
                                        cmd3.Parameters.AddWithValue("@baleno", r1.GetString(3))
                                        cmd3.Parameters.AddWithValue("@sno", r1.GetString(16))
                                        drr2 = cmd3.ExecuteReader
                                        Try
                                            While drr2.Read
                                                rate = drr2.GetValue(0)
                                                penlty = drr2.GetValue(1)
                                                conv = True
                                            End While
                                            drr2.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = 0
                                            drr2.Close()
                                            con6.Close()
                                        End Try
                                        If conv = False Then
                                            con6.Open()
                                            qry = "select rate,remarks from purchasebranch where baleno =@baleno and sno =@sno"
                                            cmd3 = New MySqlCommand(qry, con6)
                                            cmd3.Parameters.AddWithValue("@baleno", r1.GetString(3))
                                            cmd3.Parameters.AddWithValue("@sno", r1.GetString(16))
                                            drr2 = cmd3.ExecuteReader
                                            Try
                                                While drr2.Read
                                                    rate = drr2.GetValue(0)
                                                    penlty = drr2.GetValue(1)

                                                End While
                                                drr2.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr2.Close()
                                                con6.Close()
                                            End Try
                                        End If

                                        retack = rate

                                        ' The same Convert.ToInt32 rounding as in the dated pass
                                        ' applies here.
                                        retat = Convert.ToInt32(cAREA * retack)

                                        retamt = retamt + (retat - penlty)
                                        retqnt = retqnt + 1
                                    End While


                                    drr.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    drr.Close()
                                    con3.Close()

                                End Try

                            End While
                            r1.Close()
                            con4.Close()
                        Catch ex As Exception
                            r1.Close()
                            con4.Close()

                        End Try
                    End If

                    ' Branch returns use the reverse lookup order: the rate comes from
                    ' purchasebranch_ret itself first, with purchase only as a fallback.
                    If chk_date.Checked = True Then
                        ' con4 was closed after the purchase_ret pass, so it can carry r2 here.
                        con4.Open()
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            _qry = "select * from purchasebranch_ret where color =@color"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            _qry = "select * from purchasebranch_ret where quality =@quality and color =@color order by color "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            _qry = "select * from purchasebranch_ret where quality =@quality and color =@color order by color "
                        End If

                        q2 = New MySqlCommand(_qry, con4)
                        q2.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        q2.Parameters.AddWithValue("@color", dr5.GetString(0))
                        ' r2 stays open on con4 while the re-reads use con3 and the rate lookups
                        ' use con6.
                        r2 = q2.ExecuteReader
                        Try
                            ' btamt and btqnt start at zero once per colour here, and are cleared
                            ' again after the row is added.
                            btamt = 0
                            btqnt = 0
                            While r2.Read
                                ' Column 1 gives the branch-return date as text, tested against
                                ' the range as in the purchase_ret pass.
                                preddate = r2.GetValue(1)
                                If CheckGreaterMonth(datefrom.Text, preddate) And CheckGreaterMonth(preddate, dateto.Text) = True Then
                                    qry = "select * from purchasebranch_ret where baleno =@baleno and sno = @sno"
                                    con3.Open()
                                    cmd3 = New MySqlCommand(qry, con3)
                                    cmd3.Parameters.AddWithValue("@baleno", r2.GetString(3))
                                    ' The re-read matches purchasebranch_ret rows on the outer
                                    ' row's baleno (column 3) and sno (column 16).
                                    cmd3.Parameters.AddWithValue("@sno", r2.GetValue(16))
                                    drr = cmd3.ExecuteReader
                                    Try
                                        While drr.Read
                                            ' area receives the looked-up rate rather than an
                                            ' area; the measured area stays in cAREA.
                                            Dim area As Decimal = 0
                                            cAREA = 0.0
                                            penlty = 0
                                            conv = False
                                            Dim units As String = drr.GetString(10)
                                            units = units.Trim()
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

                                            ' The area comes from the branch-return row's column 7
                                            ' and unit.
                                            calculateArea(drr.GetString(7), units)
                                            con6.Open()
                                            Dim rate As Decimal = 0
                                            ' rate and penlty come from the rate and remarks
                                            ' columns of purchasebranch_ret, read the same way as
                                            ' from purchase.
                                            qry = "select rate,remarks from purchasebranch_ret where baleno =@baleno and sno =@sno"
                                            cmd3 = New MySqlCommand(qry, con6)
                                            cmd3.Parameters.AddWithValue("@baleno", r2.GetString(3))
                                            cmd3.Parameters.AddWithValue("@sno", r2.GetString(16))
                                            drr2 = cmd3.ExecuteReader
                                            Try
                                                While drr2.Read
                                                    rate = drr2.GetValue(0)
                                                    penlty = drr2.GetValue(1)
                                                    conv = True
                                                End While
                                                drr2.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr2.Close()
                                                con6.Close()
                                            End Try
                                            ' purchase is read only when purchasebranch_ret had no
                                            ' row for the bale.
                                            If conv = False Then
                                                con6.Open()
                                                qry = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                                cmd3 = New MySqlCommand(qry, con6)
                                                cmd3.Parameters.AddWithValue("@baleno", r2.GetString(3))
                                                cmd3.Parameters.AddWithValue("@sno", r2.GetString(16))
                                                drr2 = cmd3.ExecuteReader
                                                Try
                                                    While drr2.Read
                                                        rate = drr2.GetValue(0)
                                                        penlty = drr2.GetValue(1)

                                                    End While
                                                    drr2.Close()
                                                    con6.Close()
                                                Catch ex As Exception
                                                    rate = 0
                                                    drr2.Close()
                                                    con6.Close()
                                                End Try
                                            End If

                                            area = rate
                                            btamt = cAREA * area
                                            btamt = btamt + (btamt - penlty)
                                            ' btqnt counts one piece per matched
                                            ' purchasebranch_ret row.
                                            btqnt = btqnt + 1

                                        End While

                                        drr.Close()
                                        con3.Close()
                                    Catch ex As Exception
                                    Finally
                                        drr.Close()
                                        con3.Close()

                                    End Try

                                End If
                            End While
                            ' r2 and con4 are closed on both paths, so con4 is closed again before
                            ' the next colour's finishedstock pass.
                            r2.Close()
                            con4.Close()
                        Catch ex As Exception
                            r2.Close()
                            con4.Close()

                        End Try
                    Else
                        ' Without chk_date, every purchasebranch_ret row for the colour is used,
                        ' with no date bound.
                        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                            _qry = "select * from purchasebranch_ret where color =@color"
                        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                            _qry = "select * from purchasebranch_ret where quality =@quality and color =@color order by color "
                        ElseIf ComboBox1.Text = "" And cmbgrade.Text <> "" Then
                            _qry = "select * from purchasebranch_ret where quality =@quality and color =@color order by color "
                        End If
                        con4.Open()
                        q2 = New MySqlCommand(_qry, con4)
                        q2.Parameters.AddWithValue("@quality", cmbgrade.Text)
                        q2.Parameters.AddWithValue("@color", dr5.GetString(0))
                        r2 = q2.ExecuteReader
                        Try
                            btamt = 0
                            btqnt = 0
                            ' Each row here goes straight to the re-read, with no date test.
                            While r2.Read

                                qry = "select * from purchasebranch_ret where baleno =@baleno and sno = @sno"
                                con3.Open()
                                cmd3 = New MySqlCommand(qry, con3)
                                cmd3.Parameters.AddWithValue("@baleno", r2.GetString(3))
                                cmd3.Parameters.AddWithValue("@sno", r2.GetValue(16))
                                drr = cmd3.ExecuteReader
                                Try
                                    While drr.Read
                                        Dim area As Decimal = 0
                                        cAREA = 0.0
                                        penlty = 0
                                        conv = False
                                        Dim units As String = drr.GetString(10)
                                        units = units.Trim()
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

                                        calculateArea(drr.GetString(7), units)
                                        con6.Open()
                                        Dim rate As Decimal = 0
                                        qry = "select rate,remarks from purchasebranch_ret where baleno =@baleno and sno =@sno"
                                        cmd3 = New MySqlCommand(qry, con6)
                                        cmd3.Parameters.AddWithValue("@baleno", r2.GetString(3))
                                        cmd3.Parameters.AddWithValue("@sno", r2.GetString(16))
                                        drr2 = cmd3.ExecuteReader
                                        Try
                                            While drr2.Read
                                                rate = drr2.GetValue(0)
                                                penlty = drr2.GetValue(1)
                                                conv = True
                                            End While
                                            drr2.Close()
                                            con6.Close()
                                        Catch ex As Exception
                                            rate = 0
                                            drr2.Close()
                                            con6.Close()
                                        End Try
                                        If conv = False Then
                                            con6.Open()
                                            qry = "select rate,remarks from purchase where baleno =@baleno and sno =@sno"
                                            cmd3 = New MySqlCommand(qry, con6)
                                            cmd3.Parameters.AddWithValue("@baleno", r2.GetString(3))
                                            cmd3.Parameters.AddWithValue("@sno", r2.GetString(16))
                                            drr2 = cmd3.ExecuteReader
                                            Try
                                                While drr2.Read
                                                    rate = drr2.GetValue(0)
                                                    penlty = drr2.GetValue(1)

                                                End While
                                                drr2.Close()
                                                con6.Close()
                                            Catch ex As Exception
                                                rate = 0
                                                drr2.Close()
                                                con6.Close()
                                            End Try
                                        End If
                                        area = rate
                                        btamt = cAREA * area
                                        btamt = btamt + (btamt - penlty)

                                        ' As in the dated pass, one piece is counted per matched
                                        ' row.
                                        btqnt = btqnt + 1
                                    End While


                                    drr.Close()
                                    con3.Close()
                                Catch ex As Exception
                                Finally
                                    drr.Close()
                                    con3.Close()

                                End Try

                            End While
                            r2.Close()
                            con4.Close()
                        Catch ex As Exception
                            r2.Close()
                            con4.Close()

                        End Try
                    End If


                    ' retqntbtrtn and retamtbtrtn are read here but not assigned in this method,
                    ' so their current values are added to the branch-return totals as they stand.
                    qty = btqnt + retqntbtrtn
                    salesamt = btamt + retamtbtrtn
                    retqty = retqnt
                    retsales = retamt
                    opnqty = opnstockqty
                    ' purqty excludes branch-return pieces, which appear in qty instead.
                    purqty = purchaseqty - btqnt
                    retcount = retqty
                    qtycount = qty
                    ' prodqty and product carry the packed count and value from the packingdetail
                    ' pass.
                    prodqty = prodqnt
                    product = prodamt
                    ' A new obj5 is created per colour, so each dist entry keeps its own figures.
                    Dim obj5 As New StockSummeryClass
                    ' Companynm and Companyad are replaced further down by the ';'-packed header
                    ' text, so these first values never reach the report.
                    obj5.Companynm = CompanyNam
                    obj5.Companyad = CompanyAddress1
                    obj5.Design = design
                    ' Qlty receives the colour name from lst, and Design the last design read for
                    ' it.
                    obj5.Qlty = lst(i)
                    ' Opstock is the count of date-accepted finishedstock rows whose first column
                    ' equals OPNSTK.
                    obj5.Opstock = opnqty
                    ' Purqnty can go negative when branch-return pieces exceed the counted
                    ' purchases. For example, purchaseqty 2 and btqnt 3 give -1.
                    obj5.Purqnty = purqty
                    ' SaleQnty takes the packed count from packingdetail, the same count
                    ' subtracted in CloseStock.
                    obj5.SaleQnty = prodqty
                    ' ProdQnty carries two counts in one string: return pieces, then branch-return
                    ' pieces, separated by ';', e.g. "2;3".
                    obj5.ProdQnty = retqty & ";" & qty
                    ' CloseStock is opening plus purchases plus branch-return pieces, minus packed
                    ' and returned pieces. btqnt is taken out of purqty and added back through
                    ' qty, so those pieces count once. For example, purchaseqty 8, btqnt 3, opnqty
                    ' 10, prodqty 4 and retqty 2 (retqntbtrtn 0) give Purqnty 5, qty 3 and
                    ' CloseStock 10 + 5 + 3 - 6 = 12.
                    obj5.CloseStock = opnqty + purqty + qty - (prodqty + retqty)
                    ' StockVal is the finished-stock purchase value plus the branch-return value,
                    ' minus the packed value and the return value, rounded by CInt with halves
                    ' going to even. For example, closeamt 5000, salesamt 300, product 1200 and
                    ' retsales 400 give 3700.
                    obj5.StockVal = CInt(closeamt + salesamt - (product + retsales + prodret))
                    ' The title changes only with the filters. With a grade set it names the
                    ' grade, but a chosen colour is not named.
                    If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                        If chkAllStock.Checked = True Then
                            ' Companyad packs the address, the title and the column heading
                            ' "Design", separated by ';'. Companynm below gets ";Construction "
                            ' appended the same way. The title only reflects whether chkAllStock
                            ' is checked; it changes no total.
                            obj5.Companyad = CompanyAddress1 + ";Design Wise Stock Summery ( All of Total Stock )   Date : " & Format(Date.Today, "dd/MM/yyyy") + ";" + "Design"

                        Else

                            ' The title differs from the one above only in "Current" versus
                            ' "Total".
                            obj5.Companyad = CompanyAddress1 + ";Design Wise Stock Summery ( All of Current Stock )    Date : " & Format(Date.Today, "dd/MM/yyyy") + ";" + "Design"

                        End If
                    Else
                        If chkAllStock.Checked = True Then
                            ' With a grade filter, cmbgrade.Text is placed into the title text.
                            obj5.Companyad = CompanyAddress1 + ";Design Wise Stock Summery Of Grade " + cmbgrade.Text + " ( All of Total Stock )  Date :" & Format(Date.Today, "dd/MM/yyyy") + ";" + "Design"

                        Else
                            obj5.Companyad = CompanyAddress1 + ";Design Wise Stock Summery Of Grade " + cmbgrade.Text + "  ( All of Current Stock ) Date :" & Format(Date.Today, "dd/MM/yyyy") + ";" + "Design"

                        End If


                    End If
                    obj5.Companynm = CompanyNam + ";Construction "
                    ' The row is added only after every pass for the colour has finished, so a
                    ' colour that fails part-way contributes no row.
                    dist.Add(obj5)

                    ' The totals are cleared after each row so the next colour starts from zero.
                    ' opnstockqty, purchaseqty, prodqnt and purchaseamt are cleared at the top of
                    ' the loop instead.
                    prodamt = 0
                    retqnt = 0
                    retamt = 0
                    btqnt = 0
                    btamt = 0
                    opnqty = 0
                    purqty = 0
                    prodqty = 0
                    retqty = 0
                    qty = 0
                    closeamt = 0
                    product = 0
                    retsales = 0
                    salesamt = 0
                    prodret = 0
                End While
                ' Closing dr5 frees con for the next colour's reader at the top of the loop.
                ' Without it, the next ExecuteReader on con would throw.
                dr5.Close()
            Catch ex As Exception
                ' The Catch closes dr5 for the same reason, so one failed colour does not stop the
                ' remaining ones.
                dr5.Close()

            End Try
        Next
        ' The list is bound once after all colours are processed. An empty colour list gives an
        ' empty report.
        BindingSource.DataSource = dist
        ' RefreshReport redraws ReportViewer1, which was cleared at the start, now with the rows
        ' in dist.
        Me.ReportViewer1.RefreshReport()
    End Function
End Class
