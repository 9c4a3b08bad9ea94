' Builds the weaver payment summary in ListView1 for the period between Datfrom and Datto. Worker
' ids are first collected into strid, from the contractor table for the "Job Worker" type or else
' from every id in recieved. Each id then runs through netbal for its opening balance and through
' recieved for its pieces in the period. Each piece is priced through isudetails and
' isumasterrate, and advances come from payments. Per-worker totals are reset in the Finally block
' after each id, while grand totals build up into a closing "Total" row. The area work shares the
' form fields cAREA and a with calculateArea.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs con to be already open with no reader active, because every query here runs on it
    ''' without opening it. con1 and con3 must be closed on entry, because they are opened inside
    ''' the loop and opening an open connection throws.
    ''' </summary>
    Sub load_saldatall()
        ListView1.Items.Clear()
        ' Clear drops the columns as well as the items, so the columns are added again on every
        ' call.
        ListView1.Clear()
        ListView1.Columns.Add("sno", 60)
        ListView1.Columns.Add("name", 300)
        ListView1.Columns.Add("Weav.Amt.", 100)
        ListView1.Columns.Add("Penality", 100)
        ListView1.Columns.Add("Opn.Bal.", 100)
        ListView1.Columns.Add("Advance", 100)
        ListView1.Columns.Add("Sec.Amt + TDS", 100)
        ListView1.Columns.Add("Balance", 120)
        ' The type is set just before the test below, so the first branch runs with "Job Worker"
        ' as the filter.
        cmbtype.Text = "Job Worker"
        Dim tq As Integer = 0
        Dim strid As New List(Of String)

        Dim qmon As String
        Dim openbal, Closedbal As Decimal
        Dim finalbal As Decimal
        Dim DRAP, DRAPpenality As Decimal
        Dim TIDS, TWAMT, ja As Decimal
        Dim totTDS, TTDS As Decimal
        Dim rectotal, advamt As Decimal
        Dim IsRowAdded As Boolean
        qmon = ""
        ' ysno is the index of the next ListView row, and msno is the serial shown in its first
        ' column, always one more than ysno.
        Dim msno As Integer = 1
        openbal = 0.0
        Dim TQTYTOT As Integer
        Dim ysno As Integer = 0
        Dim jrate, jarea As Decimal
        Dim tchno As Decimal
        ' TAREATOT and TQTYTOT are not reset in the Finally block, so they hold the area and piece
        ' totals for all workers together.
        Dim TAREATOT As Decimal 'Area
        Dim distinctreccut As Integer
        advamt = 0.0
        TAREATOT = 0.0
        TQTYTOT = 0
        Closedbal = 0.0
        distinctreccut = 0
        ja = 0.0
        TWAMT = 0.0
        rectotal = 0.0
        finalbal = 0.0
        TIDS = 0.0
        DRAPpenality = 0.0
        DRAP = 0.0
        jarea = 0.0
        TTDS = 0.0
        jrate = 0.0
        IsRowAdded = False
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer = 0

        If cmbtype.Text <> "" Then
            ' The id lookup runs on con1 because con is still carrying the contractor reader, and
            ' a MySQL connection allows only one open reader.
            Dim m As String = "select distinct(cid) from contractor where type =@type order by cid "
            Dim cmd As New MySqlCommand(m, con)
            cmd.Parameters.AddWithValue("@type", cmbtype.Text)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            Try
                While rd.Read
                    con1.Open()
                    Dim l As String = "select distinct(id) from recieved where id=@id order by id "
                    Dim cmd1 As New MySqlCommand(l, con1)
                    cmd1.Parameters.AddWithValue("@id", rd.GetString(0))
                    Dim rd1 As MySqlDataReader = cmd1.ExecuteReader
                    Try
                        While rd1.Read
                            strid.Add(rd1.GetString(0))
                            ' Only the first match is needed, so each contractor that has any
                            ' received row adds its id once, in cid order.
                            Exit While
                        End While
                        rd1.Close()
                        con1.Close()
                    Catch ex As Exception
                        rd1.Close()
                        con1.Close()
                        Throw
                    End Try
                End While
                rd.Close()
            Catch ex As Exception
                ' Any failure in the id search abandons the whole report after showing the
                ' message.
                rd.Close()
                con1.Close()
                Me.Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try
        Else
            ' Errors here are swallowed, so the report goes on with whatever ids were read before
            ' the failure.
            Dim m As String = "select distinct(id) from recieved order by id "
            Dim cmd As New MySqlCommand(m, con)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            Try
                While rd.Read
                    strid.Add(rd.GetString(0))
                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try
        End If

        For i = 0 To strid.Count - 1
            IsRowAdded = False
            Dim ms As String = "select * from netbal where id= @id"
            Dim cmd As New MySqlCommand(ms, con)
            cmd.Parameters.AddWithValue("@id", strid(i))
            Dim rdd As MySqlDataReader = cmd.ExecuteReader
            ' If several netbal rows fall in the period, the last one read sets the opening
            ' balance. With none, openbal stays 0.
            While rdd.Read
                If CheckGreaterMonth(Datfrom.Text, rdd.GetValue(1)) = True And CheckGreaterMonth(rdd.GetValue(1), Datto.Text) = True Then
                    qmon = rdd.GetString(1)
                    openbal = rdd.GetValue(2)
                End If
            End While
            rdd.Close()

            Dim cmd1 As New MySqlCommand
            Dim cmd2 As MySqlDataReader
            Dim Inv As Boolean = False
            Dim receivedamt As Decimal = 0
            Dim receivedrate As Decimal = 0
            Dim qty As Integer = 0
            Dim NRC As Integer = 0
            Dim TDSPER As Integer = 0
            Dim recsecdamt As Decimal
            distinctreccut = 0
            Dim cmdza As String = "select * from recieved where id= @id"
            cmd = New MySqlCommand(cmdza, con)
            cmd.Parameters.AddWithValue("@id", strid(i))
            rdd = cmd.ExecuteReader
            jarea = "0"
            jrate = "0"
            NRC = "0"
            Try
                While rdd.Read
                    ' Only rows whose column 12 passes both period checks are counted. Inv records
                    ' that the worker has at least one such row, which later decides whether a row
                    ' is shown.
                    If CheckGreaterMonth(Datfrom.Text, rdd.GetValue(12)) = True And CheckGreaterMonth(rdd.GetValue(12), Datto.Text) = True Then
                        cAREA = 0
                        qty = 0
                        IsRowAdded = False
                        Inv = True
                        ' Any error while working out the area is ignored, and the row goes on
                        ' with the cAREA reached so far.
                        Try
                            If rdd.GetString(13) = "M" Then
                                calculateArea(rdd.GetString(11), "Meter")
                                a = "Sq.Mtr"
                            ElseIf rdd.GetString(13) = "F" Then
                                calculateArea(rdd.GetString(11), "Feet")
                                a = "Sq.Ft"
                            ElseIf rdd.GetString(13) = "Y" Then
                                calculateArea(rdd.GetString(11), "Yard")
                                a = "Sq.Yrd"
                            ElseIf rdd.GetString(13) = "I" Then
                                calculateArea(rdd.GetString(11), "Inch")
                                a = "Sq.Inch"
                            ElseIf rdd.GetString(13) = "P" Then
                                calculateArea(rdd.GetString(11), "Piece")
                                a = "Piece"
                            Else
                                calculateArea(rdd.GetString(11), "Yard")
                                a = "Sq.Yrd"
                            End If
                            cAREA = Format(cAREA, "0.00")
                            ' Example: 18 Sq.Ft becomes (18 / 9) × 0.836 = 1.672, stored as 1.67
                            ' Sq.Mtr.
                            If ChkalMtr.Checked = True Then
                                If a = "Sq.Mtr" Then
                                    cAREA = Format(cAREA, "0.00")
                                    a = "Sq.Mtr"
                                ElseIf a = "Sq.Ft" Then
                                    cAREA = Format(((cAREA / 9) * 0.836), "0.00")
                                    a = "Sq.Mtr"
                                ElseIf a = "Sq.Inch" Then
                                    cAREA = Format(((cAREA / 1296) * 0.836), "0.00")
                                    a = "Sq.Mtr"
                                ElseIf a = "Sq.Yrd" Then
                                    cAREA = Format((cAREA * 0.836), "0.00")
                                    a = "Sq.Mtr"
                                ElseIf a = "Piece" Then
                                    cAREA = Format((cAREA), "0.00")
                                    a = "Piece"
                                End If
                            End If
                            ' When both boxes are ticked, the metre step runs first and this step
                            ' converts its result, so the area ends in yards. For example, 1.67
                            ' Sq.Mtr × 1.196 gives 2.00 Sq.Yrd.
                            If chkalYd.Checked = True Then
                                If a = "Sq.Mtr" Then
                                    cAREA = Format(cAREA * 1.196, "0.00")
                                    a = "Sq.Yrd"
                                ElseIf a = "Sq.Ft" Then
                                    cAREA = Format((cAREA / 9), "0.00")
                                    a = "Sq.Yrd"
                                ElseIf a = "Sq.Inch" Then
                                    cAREA = Format((cAREA / 1296), "0.00")
                                    a = "Sq.Yrd"
                                ElseIf a = "Sq.Yrd" Then
                                    cAREA = Format(cAREA, "0.00")
                                    a = "Sq.Yrd"
                                ElseIf a = "Pcs" Then
                                    cAREA = Format(cAREA, "0.00")
                                    a = "Pcs"
                                End If
                            End If
                            cAREA = Format(cAREA, "0.00")
                        Catch cex As Exception
                        End Try
                        ' Column 7 is the piece count and column 8 the penalty. The penalty is
                        ' added to rectotal at once, so it counts even if pricing below fails.
                        ' Column 15 is the TDS percentage for this row.
                        qty = rdd.GetString(7)
                        receivedrate = rdd.GetString(8)
                        rectotal = rectotal + receivedrate
                        NRC = rdd.GetValue(15)
                        ' The issue and rate lookups run on con1 because rdd is still open on con.
                        con1.Open()
                        Dim k As String = ""
                        Dim DSSQU As String = ""
                        Dim elt As String = ""
                        Dim SLIPNOR As String = ""
                        ' The issue record is matched on the received row's columns 1, 4 and 2.
                        ' Its columns 3 and 4 give the quality and design used to find the rate.
                        ' If the read throws, k and DSSQU keep their empty defaults.
                        Dim slno As String = "select * from isudetails where osno=@osno and wf=@wf and Slipno=@slipno"
                        cmd1 = New MySqlCommand(slno, con1)
                        cmd1.Parameters.AddWithValue("@osno", rdd.GetString(1))
                        cmd1.Parameters.AddWithValue("@wf", rdd.GetString(4))
                        cmd1.Parameters.AddWithValue("@slipno", rdd.GetString(2))
                        cmd2 = cmd1.ExecuteReader
                        Try
                            While cmd2.Read
                                IsRowAdded = True
                            End While
                            k = cmd2.GetString(3)
                            DSSQU = cmd2.GetString(4)
                            elt = cmd2.GetString(5)
                            SLIPNOR = rdd.GetString(2)

                        Catch ex As Exception
                            cmd2.Close()
                        End Try
                        cmd2.Close()
                        Dim gotval As String = False
                        ' The rate is looked up first by quality, design and slip. Column 3
                        ' becomes jarea, the per-area rate used in the amount, and the last
                        ' matching row wins.
                        Dim vew As String = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                        cmd1 = New MySqlCommand(vew, con1)
                        cmd1.Parameters.AddWithValue("@osno", rdd.GetString(1))
                        cmd1.Parameters.AddWithValue("@qlty", k)
                        cmd1.Parameters.AddWithValue("@design", DSSQU)
                        cmd1.Parameters.AddWithValue("@slipno", SLIPNOR)
                        Try
                            cmd2 = cmd1.ExecuteReader
                            While cmd2.Read
                                jarea = cmd2.GetString(3)
                                jrate = cmd2.GetString(5)
                                gotval = True
                            End While
                        Catch ex As Exception
                            jarea = "0"
                            jrate = "0"
                        End Try
                        If gotval = False Then
                            Try
                                cmd2.Close()
                            Catch ex As Exception
                                cmd2.Close()
                            End Try
                            ' If nothing matched, the quality is dropped and the first row for the
                            ' design and slip is taken.
                            Dim vew1 As String = "select * from isumasterrate where osno=@osno and design=@design and  slipno=@slipno"
                            cmd1 = New MySqlCommand(vew1, con1)
                            cmd1.Parameters.AddWithValue("@osno", rdd.GetString(1))
                            cmd1.Parameters.AddWithValue("@design", DSSQU)
                            cmd1.Parameters.AddWithValue("@slipno", SLIPNOR)
                            Try
                                cmd2 = cmd1.ExecuteReader
                                While cmd2.Read
                                    jarea = cmd2.GetString(3)
                                    jrate = cmd2.GetString(5)
                                    gotval = False
                                    Exit While
                                End While
                            Catch ex As Exception
                                jarea = "0"
                                jrate = "0"
                            End Try
                        End If
                        Try
                            ' A row with no TDS percentage falls back to the value typed in
                            ' txtsec. A blank or non-numeric entry leaves NRC at 0, which means no
                            ' TDS.
                            If NRC = 0 Then
                                Dim nrcval As Decimal
                                If Decimal.TryParse(txtsec.Text, nrcval) Then
                                    NRC = nrcval
                                End If
                            End If
                            ' The rate read from column 5 plays no part in the amount. From here
                            ' jrate only holds a copy of this row's deduction.
                            jrate = 0
                            recsecdamt = 0
                            ' The worker is paid area × jarea × quantity. Security is 1% and TDS
                            ' is NRC% of that amount less this row's penalty (receivedrate).
                            ' Example: area 10.00, jarea 5, qty 2 gives 100.00. With a penalty of
                            ' 20 the base is 80, so security is 0.80.
                            receivedamt = Format(cAREA * jarea * qty, "0.00")
                            recsecdamt = Format((((receivedamt - receivedrate) * 1) / 100), "0.00")

                            ' TDSPER is an Integer, so both steps round to whole units. Continuing
                            ' the example with NRC 2: 80 × 0.02 = 1.6 becomes 2, then 2 + 0.80 =
                            ' 2.80 becomes 3.
                            TDSPER = ((receivedamt - receivedrate) * (NRC / 100))
                            TDSPER = (Format((TDSPER + recsecdamt), "0.00"))
                            TWAMT = TWAMT + receivedamt
                            jrate = Format(TDSPER, "0.00")
                            TTDS = TTDS + TDSPER
                            TQTYTOT = TQTYTOT + qty
                            ' The area total is weighted by quantity, so 2 pieces of 10.00 add
                            ' 20.00.
                            TAREATOT = TAREATOT + Format(cAREA * qty, "0.00")
                            cmd2.Close()
                            con1.Close()
                        Catch ex As Exception
                            cmd2.Close()
                            con1.Close()
                        End Try
                    End If
                End While
                con3.Open()
                ' Advances are read on con3 because rdd is still open on con. Only weaving
                ' payments dated inside the period are summed from column 3.
                Dim wq1 As String = "select * from payments where processof='weaving'and id= @id"
                Dim cmd11 As New MySqlCommand(wq1, con3)
                cmd11.Parameters.AddWithValue("@id", strid(i))
                Dim rd11 As MySqlDataReader = cmd11.ExecuteReader
                advamt = 0.0
                While rd11.Read
                    If CheckGreaterMonth(Datfrom.Text, rd11.GetValue(0)) = True And CheckGreaterMonth(rd11.GetValue(0), Datto.Text) = True Then
                        advamt = advamt + rd11.GetValue(3)
                    End If
                End While

                ' These grand totals are updated only after all of a worker's rows succeed. TIDS
                ' was reset for this id, so DRAP gains just this worker's advance.
                ja = ja + TWAMT
                TIDS = TIDS + advamt
                DRAP = DRAP + TIDS
                DRAPpenality = DRAPpenality + rectotal
                totTDS = totTDS + TTDS

                ' Example: amount 100, advance 30, penalty 20, deductions 3 and opening balance 10
                ' give 100 − 30 − 20 − 3 + 10 = 57. finalbal starts at 0 for each id, so it equals
                ' this value.
                Closedbal = TWAMT - TIDS - rectotal - TTDS + openbal
                finalbal = finalbal + Closedbal
                rd11.Close()
                con3.Close()

                ' Workers with no received rows in the period are left out, although their
                ' advances were still added to the grand total.
                If Inv = True Then
                    ListView1.Items.Add(msno)
                    ListView1.Items(ysno).SubItems.Add(strid(i))
                    ListView1.Items(ysno).SubItems.Add(TWAMT)
                    ListView1.Items(ysno).SubItems.Add(rectotal)
                    ListView1.Items(ysno).SubItems.Add(openbal)
                    ListView1.Items(ysno).SubItems.Add(TIDS)
                    ListView1.Items(ysno).SubItems.Add(TTDS)
                    ListView1.Items(ysno).SubItems.Add(finalbal)
                    ysno = ysno + 1
                    msno = ysno + 1
                    tchno = tchno + finalbal
                End If
                rdd.Close()
            Catch ex As Exception
                ' A failure anywhere in a worker's processing skips that worker's row and grand
                ' amounts. Quantity and area already added stay in the totals.
                con1.Close()
                con3.Close()
                rdd.Close()
            Finally
                ' Resetting here, on success or failure, makes the next worker start from zero.
                ' This includes openbal, which netbal sets only when a row matches.
                TDSPER = 0
                receivedamt = 0.0
                receivedrate = 0.0
                advamt = 0.0
                Closedbal = 0.0
                openbal = 0.0
                TWAMT = 0.0
                finalbal = 0.0
                TIDS = 0.0
                rectotal = 0.0
                TTDS = 0.0
                jrate = 0.0
            End Try
        Next
        Dim area As Decimal = 0.0
        Try
            ' The average rate is total weaving amount over total area, for example 1000 / 40 =
            ' 25.00. With no area, the division throws and the rate stays 0.
            area = ja / TAREATOT
        Catch ex As Exception
        End Try
        area = Format(area, "0.00")
        ListView1.Items.Add("Total")
        ListView1.Items(ysno).SubItems.Add("  " & TQTYTOT & " Pcs." & " " & " Area " & TAREATOT & " Sq.Mtr. " & "Avg.Rate. " & area)
        ListView1.Items(ysno).SubItems.Add(ja)
        ListView1.Items(ysno).SubItems.Add(DRAPpenality)
        ' Opening balances are not totalled, so this column shows a placeholder.
        ListView1.Items(ysno).SubItems.Add("---")
        ListView1.Items(ysno).SubItems.Add(DRAP)
        ListView1.Items(ysno).SubItems.Add(totTDS)
        ' tchno is the sum of the Balance column over the shown workers.
        ListView1.Items(ysno).SubItems.Add(tchno)
        Me.Cursor = Cursors.Default
    End Sub
End Class
