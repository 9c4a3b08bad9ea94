' Builds a running account statement in ListView1 for the weaver chosen in cmbnam. It reads MySQL
' tables of opening balances, received goods, issue details, issue rates and weaving payments. An
' opening-balance row comes first. The dates within the chosen range are then taken from both the
' received and payments tables, merged, ordered with CheckGreaterMonth and processed one date at a
' time. Each received row becomes a valued row built from calculateArea's cAREA, its piece count
' and its rates, and a date with no issue-detail match gets green payment rows instead. fnobal
' carries the balance from row to row, headtot tracks the row that SubItems go onto, and separate
' connections are used because a reader stays open on one while others query.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub load_saldata_dummy()
        ' Every row, the opening one included, is rebuilt from scratch, and headtot starts at 0 so
        ' that it matches the index of the first item added.
        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim cmd5 As MySqlCommand
        Dim cmda As MySqlCommand
        Dim rscd As MySqlDataReader
        Dim dtls As New List(Of String)
        Dim tno As Integer
        tno = 0
        Dim menuexists As Boolean

        Dim daybook As String
        Dim recval As Decimal
        Dim tcount As Integer
        Dim slqty As Decimal
        Dim mtqty As Decimal
        Dim area As Decimal
        Dim totarea As Decimal
        Dim qty As Integer
        Dim saramt As Decimal
        Dim cding As Decimal
        Dim gtot As Decimal
        Dim slpnos As String
        Dim cd As String
        Dim sm As String
        Dim cdd As Decimal
        Dim cmd1 As MySqlCommand
        Dim ddstring As String = ""
        Dim desiquty As String
        Dim totrate As Decimal
        Dim dyrate As Decimal
        Dim wfrate As Decimal
        Dim wfamount As Decimal
        Dim dyamount As Decimal
        Dim totamount As Decimal
        Dim rsisuquntity As MySqlDataReader
        Dim removediss As Decimal
        Dim isuavalarr As Boolean = True

        Dim prvslipno As String = ""
        Dim slipnoupd As String = ""
        Dim headtot As Integer = 0
        Dim openingbalqr As MySqlCommand
        Dim openingbalds As MySqlDataReader
        Dim pymtrdr As MySqlDataReader
        Dim pymcmd As MySqlCommand
        Dim lslpno As Integer
        Dim lastbalpending As Boolean = False
        Dim lastbpl As Decimal = 0
        ' con is never opened or closed here, so it must already be open; the netbal reader is
        ' closed before con runs its next reader.
        openingbalqr = New MySqlCommand("select * from netbal where id= @id", con)
        openingbalqr.Parameters.AddWithValue("@id", cmbnam.Text)

        openingbalds = openingbalqr.ExecuteReader()


        Dim fnobal As Decimal = 0

        Dim continuefrst As String
        Dim slpnolst As String = ""
        ' Column 1 holds a date and column 2 an amount. When several rows fall between Datfrom and
        ' Datto, the last one returned wins, since each match overwrites the one before.
        While (openingbalds.Read())
            If CheckGreaterMonth(Datfrom.Text, openingbalds.GetValue(1)) And CheckGreaterMonth(openingbalds.GetValue(1), Datto.Text) Then

                slpnolst = openingbalds.GetString(1)
                lastbpl = openingbalds.GetValue(2)
                lastbalpending = True

            End If
        End While
        openingbalds.Close()
        ' With no matching row the opening balance stays 0 and the row is dated Datfrom.
        If lastbalpending = True Then
            slpnolst = slpnolst
        Else
            slpnolst = Datfrom.Text
        End If
        ' The opening row sets the amount, net and running-balance columns to lastbpl and the two
        ' middle columns to 0.00, and headtot then moves past it.
        ListView1.Items.Add(slpnolst)
        ListView1.Items(headtot).SubItems.Add("Opening Balance ")
        ListView1.Items(headtot).SubItems.Add("Opn.Bal.")
        ListView1.Items(headtot).SubItems.Add(lastbpl)
        ListView1.Items(headtot).SubItems.Add("0.00")
        ListView1.Items(headtot).SubItems.Add("0.00")
        ListView1.Items(headtot).SubItems.Add(lastbpl)
        ListView1.Items(headtot).SubItems.Add(lastbpl)
        headtot = headtot + 1
        fnobal += lastbpl
        ' With no bill number selected, every slip of the weaver is taken; @slipno is still added
        ' below, but the unfiltered text never references it.
        If String.Equals(cmbbilno.Text, "") Then
            continuefrst = "select distinct(recdate) from recieved where id= @id"
        Else
            continuefrst = "select distinct(recdate) from recieved where id= @id and slipno = @slipno"
        End If

        cmd = New MySqlCommand(continuefrst, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        rscd = cmd.ExecuteReader()
        ' Dates outside the bounds are dropped here, so later loops only see dates in range; a
        ' read error just ends collection with the dates gathered so far.
        Try
            While (rscd.Read())
                ' With CheckBox1 ticked, TextBox1 is the lower bound, here and when the rows are
                ' built.
                If CheckBox1.Checked = True Then
                    If CheckGreaterMonth(TextBox1.Text, rscd.GetValue(0)) And CheckGreaterMonth(rscd.GetValue(0), Datto.Text) Then
                        dtls.Add(rscd.GetString(0))
                    End If

                Else
                    If CheckGreaterMonth(Datfrom.Text, rscd.GetValue(0)) And CheckGreaterMonth(rscd.GetValue(0), Datto.Text) Then
                        dtls.Add(rscd.GetString(0))
                    End If
                End If
            End While
            rscd.Close()
        Catch ex As Exception
            rscd.Close()
        End Try
        ' Payment dates join the same list, so a date that has only payments still gets a pass in
        ' the main loop.
        If String.Equals(cmbbilno.Text, "") Then
            continuefrst = "select distinct(dat) from payments where processof='weaving' and id= @id"
        Else
            continuefrst = "select distinct(dat) from payments where processof='weaving' and id= @id and slipno = @slipno"
        End If

        cmd = New MySqlCommand(continuefrst, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        rscd = cmd.ExecuteReader()
        Try
            While (rscd.Read())
                If CheckBox1.Checked = True Then
                    If CheckGreaterMonth(TextBox1.Text, rscd.GetValue(0)) And CheckGreaterMonth(rscd.GetValue(0), Datto.Text) Then
                        Dim isfirstpym As Boolean = False
                        Dim pymchk As Integer = 0
                        ' SQL DISTINCT only removes duplicates within one table, so each payment
                        ' date is checked against the received dates already collected before it
                        ' is added.
                        For pymchk = 0 To dtls.Count - 1 Step 1
                            If String.Equals(rscd.GetString(0), dtls(pymchk)) Then
                                isfirstpym = True
                                Exit For
                            End If
                        Next
                        If isfirstpym = False Then
                            dtls.Add(rscd.GetString(0))
                        End If
                    End If

                Else
                    If CheckGreaterMonth(Datfrom.Text, rscd.GetValue(0)) And CheckGreaterMonth(rscd.GetValue(0), Datto.Text) Then
                        Dim isfirstpym As Boolean = False
                        Dim pymchk As Integer = 0
                        For pymchk = 0 To dtls.Count - 1 Step 1
                            If String.Equals(rscd.GetString(0), dtls(pymchk)) Then
                                isfirstpym = True
                                Exit For
                            End If
                        Next
                        If isfirstpym = False Then
                            dtls.Add(rscd.GetString(0))
                        End If
                    End If
                End If

            End While
            rscd.Close()
        Catch ex As Exception
            rscd.Close()
        End Try
        Dim sorti As Integer

        ' This is a bubble sort: pass sorti settles position Count - sorti. A pair is swapped
        ' whenever CheckGreaterMonth(earlier, later) is False, so the list ends up ordered the way
        ' the range checks read Datfrom before Datto. For example, if CheckGreaterMonth(d0, d1) is
        ' False, d0 and d1 trade places.
        For sorti = 1 To dtls.Count - 1 Step 1
            Dim temp As String

            Dim ii As Integer
            For ii = 1 To dtls.Count - sorti Step 1
                If CheckGreaterMonth(dtls(ii - 1), dtls(ii)) = True Then

                Else
                    temp = dtls(ii)
                    dtls(ii) = dtls(ii - 1)
                    dtls(ii - 1) = temp

                End If

            Next

        Next
        menuexists = False
        tno = 0
        ' Per-date accumulators are reset here. menuexists carries out of the received loop and
        ' decides whether payment rows are listed for this date.
        For i = 0 To dtls.Count - 1 Step 1
            menuexists = False
            cmd1 = New MySqlCommand

            lslpno = 0
            slqty = 0
            totarea = 0
            mtqty = 0
            area = 0
            qty = 0
            cdd = 0
            slpnos = ""
            saramt = 0
            cding = 0
            wfamount = 0
            wfrate = 0
            totamount = 0
            dyamount = 0
            dyrate = 0
            totrate = 0
            tcount = 0
            desiquty = ""
            lslpno = 0

            If String.Equals(cmbbilno.Text, "") Then
                cmda = New MySqlCommand("select * from recieved where recdate= @recdate and id= @id", con)
            Else
                cmda = New MySqlCommand("select * from recieved where recdate= @recdate and id= @id and slipno = @slipno", con)
            End If

            ' cmda only supplies the SQL text; the command actually run is built on con with the
            ' date, weaver and bill parameters.
            cmd = New MySqlCommand(cmda.CommandText, con)
            cmd.Parameters.AddWithValue("@recdate", dtls(i))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
            rscd = cmd.ExecuteReader()
            Try
                While (rscd.Read())

                    ' Each received row is checked again, on its column 12 date, against Datto and
                    ' against the same lower bound that CheckBox1 chooses.
                    If CheckGreaterMonth(If(CheckBox1.Checked, TextBox1.Text, Datfrom.Text), rscd.GetValue(12)) And CheckGreaterMonth(rscd.GetValue(12), Datto.Text) Then
                        lslpno = 0
                        menuexists = False
                        cAREA = 0
                        Try
                            ' The unit letter in column 13 picks the unit name. Any other letter
                            ' skips calculateArea, and any exception there is swallowed. cAREA is
                            ' cleared first, so such a row is computed with an area of 0.
                            If String.Equals(rscd.GetString(13), "M") Then
                                calculateArea(rscd.GetString(11), "Meter")
                            ElseIf String.Equals(rscd.GetString(13), "F") Then
                                calculateArea(rscd.GetString(11), "Feet")
                            ElseIf String.Equals(rscd.GetString(13), "Y") Then
                                calculateArea(rscd.GetString(11), "Yard")
                            ElseIf String.Equals(rscd.GetString(13), "I") Then
                                calculateArea(rscd.GetString(11), "Inch")
                            ElseIf String.Equals(rscd.GetString(13), "P") Then
                                calculateArea(rscd.GetString(11), "Piece")
                            End If
                        Catch ex As Exception

                        End Try

                        ' Column 7 is the piece count. Assigning the string to an Integer converts
                        ' it, and a non-numeric value throws into the outer Catch, which ends this
                        ' date's received rows.
                        lslpno = rscd.GetString(7)
                        ' con1 is opened once per row and has to be closed on every path,
                        ' including the Continue While below, because opening an already open
                        ' connection throws.
                        con1.Open()
                        Dim qltyname As String = ""
                        Dim desiquty1 As String = ""
                        Dim qty1 As String = ""
                        daybook = ""

                        Dim actualrate As Decimal = 0
                        ' cmd1 only carries the text here and is replaced by a command bound to
                        ' con1, since con still has the received reader open.
                        cmd1.CommandText = "select * from isudetails where osno= @osno and wf= @wf and Slipno= @slipno and id= @id"

                        cmd1 = New MySqlCommand(cmd1.CommandText, con1)
                        cmd1.Parameters.AddWithValue("@osno", rscd.GetString(1))
                        cmd1.Parameters.AddWithValue("@wf", rscd.GetString(4))
                        cmd1.Parameters.AddWithValue("@slipno", rscd.GetString(2))
                        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                        rsisuquntity = cmd1.ExecuteReader()
                        Try

                            ' Only the first matching issue-detail row is used. When there is
                            ' none, menuexists stays False, GetString throws and the Catch closes
                            ' the reader, so no ListView item is added for this received row.
                            While (rsisuquntity.Read())
                                menuexists = True
                                Exit While
                            End While
                            qltyname = rsisuquntity.GetString(3)
                            desiquty1 = rsisuquntity.GetString(4)
                            qty1 = rsisuquntity.GetString(5)
                            daybook = rscd.GetString(2)

                            ' The new item takes index headtot. Its description joins column 11,
                            ' design, quality and piece count with slashes, so a count of 3 ends
                            ' it with "/3 Pcs".
                            ListView1.Items.Add(rscd.GetString(12))
                            ListView1.Items(headtot).SubItems.Add(rscd.GetString(11) & "/" & desiquty1 & "/" & qltyname & "/" & lslpno & " Pcs")
                            ListView1.Items(headtot).SubItems.Add(rscd.GetString(2))

                        Catch ex As Exception
                            rsisuquntity.Close()
                        End Try

                        rsisuquntity.Close()
                        If menuexists = False Then
                            con1.Close()
                            Continue While
                        End If
                        ' The rate is looked up by the quality and design just read from
                        ' isudetails, for the same slip held in daybook.
                        cmd1.CommandText = "select * from isumasterrate where osno= @osno and qlty= @qlty and design= @design and  slipno= @slipno and id= @id"
                        cmd1 = New MySqlCommand(cmd1.CommandText, con1)
                        cmd1.Parameters.AddWithValue("@osno", rscd.GetString(1))
                        cmd1.Parameters.AddWithValue("@qlty", qltyname)
                        cmd1.Parameters.AddWithValue("@design", desiquty1)
                        cmd1.Parameters.AddWithValue("@slipno", daybook)
                        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                        Try
                            rsisuquntity = cmd1.ExecuteReader()

                            ' The first row gives totrate from column 3 and actualrate from column
                            ' 5, and a query error sets both to 0. With no row they keep their
                            ' current values, which are 0 after the per-date reset and after each
                            ' use below.
                            While (rsisuquntity.Read())
                                totrate = rsisuquntity.GetString(3)
                                actualrate = rsisuquntity.GetString(5)
                                Exit While
                            End While
                        Catch ex As Exception
                            totrate = "0"
                            actualrate = "0"

                        End Try

                        Try

                            ' All three amounts scale the area by the pieces. With cAREA 2.5, 3
                            ' pieces and totrate 40, totamount is 2.5 × 40 × 3 = 300.00. wfamount
                            ' uses the rate in received column 8 and is not rounded.
                            wfamount = rscd.GetString(8) * (cAREA * lslpno)
                            totamount = Format((cAREA * totrate) * lslpno, "0.00")
                            dyamount = Format((cAREA * actualrate) * lslpno, "0.00")

                            ListView1.Items(headtot).SubItems.Add(totamount)
                            totrate = "0"
                            actualrate = "0"
                            rsisuquntity.Close()
                            con1.Close()
                        Catch ex As Exception
                            ListView1.Items(headtot).SubItems.Add("0")
                            rsisuquntity.Close()
                            con1.Close()
                        End Try
                        gtot = 0
                        removediss = 0
                        ' prvslipno holds the previous row's date, not a slip. A later received
                        ' row on the same date (and, with a bill filter, the same bill) gets
                        ' isuavalarr False, so that date's payments are deducted only once.
                        If String.Equals(cmbbilno.Text, "") And String.Equals(prvslipno, dtls(i)) Then
                            isuavalarr = False
                        ElseIf Not String.Equals(cmbbilno.Text, "") And String.Equals(prvslipno, dtls(i)) And String.Equals(slipnoupd, cmbbilno.Text) Then
                            isuavalarr = False
                        Else
                            isuavalarr = True
                        End If

                        con3.Open()
                        If isuavalarr = True Then
                            If String.Equals(cmbbilno.Text, "") Then

                                ' All weaving payments on this date are summed into removediss;
                                ' ddstring keeps only the last row's reference and remarks.
                                pymcmd = New MySqlCommand("select amount,ddno,remarks from payments where dat= @dat and processof='weaving' and id= @id", con3)

                            Else

                                pymcmd = New MySqlCommand("select amount,ddno,remarks from payments where dat= @dat and processof='weaving' and id= @id and slipno= @slipno", con3)
                            End If
                            pymcmd.Parameters.AddWithValue("@dat", dtls(i))
                            pymcmd.Parameters.AddWithValue("@id", cmbnam.Text)
                            pymcmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                            pymtrdr = pymcmd.ExecuteReader()
                            Try
                                While (pymtrdr.Read())
                                    removediss = removediss + pymtrdr.GetValue(0)
                                    ddstring = pymtrdr.GetString(1) & "^" & pymtrdr.GetString(2)
                                End While
                                ' The payment column shows payments plus wfamount, the two amounts
                                ' that gtot deducts.
                                ListView1.Items(headtot).SubItems.Add(removediss + wfamount)
                            Catch ex As Exception
                                ListView1.Items(headtot).SubItems.Add("0")
                            Finally
                                pymtrdr.Close()
                                con3.Close()
                            End Try

                        Else
                            ' Repeat rows on the same date have all four amounts zeroed, so they
                            ' add nothing to gtot or fnobal.
                            totamount = 0
                            removediss = 0
                            wfamount = 0
                            dyamount = 0
                        End If
                        ' This is the net for the row; with totamount 300, payments 100, wfamount
                        ' 50 and dyamount 20, it is 300 - 100 - 50 + 20 = 170, which is then added
                        ' to fnobal.
                        gtot = totamount - removediss - wfamount + dyamount
                        fnobal += gtot
                        ' recval keeps the last dyamount so that payment rows for this date show
                        ' it in the same column.
                        recval = dyamount
                        ListView1.Items(headtot).SubItems.Add(dyamount)
                        ListView1.Items(headtot).SubItems.Add(gtot)
                        ListView1.Items(headtot).SubItems.Add(fnobal)

                        pymtrdr.Close()
                        ' con3 was opened before the branch, so it is closed here as well for the
                        ' repeat-row path, which never queried it.
                        con3.Close()
                        ' The date and bill recorded here are what the check above compares the
                        ' next received row against.
                        prvslipno = dtls(i)
                        slipnoupd = cmbbilno.Text
                        headtot = headtot + 1
                        tno = tno + 1
                    End If
                End While
                rscd.Close()
            Catch ex As Exception
                ' On any exception in the received loop, con1 and the reader are closed and the
                ' remaining received rows for this date are skipped.
                con1.Close()
                rscd.Close()

            End Try
            ' Payment rows for a date appear only when the last received row processed for that
            ' date found no issue-detail match, or the date came only from the payments table.
            ' Otherwise the date's payments were already taken off through removediss.
            If menuexists = False Then
                con2.Open()

                If String.Equals(cmbbilno.Text, "") Then

                    ' One row is listed for each distinct payment slip on this date. con2 holds
                    ' the slip reader while con4 sums each slip's amounts.
                    cmd5 = New MySqlCommand("select distinct(slipno) from payments where dat= @dat and processof='weaving' and id= @id", con2)
                Else

                    cmd5 = New MySqlCommand("select distinct(slipno) from payments where dat= @dat and processof='weaving' and id= @id and slipno= @slipno", con2)
                End If

                cmd = New MySqlCommand(cmd5.CommandText, con2)
                cmd.Parameters.AddWithValue("@dat", dtls(i))
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                rscd = cmd.ExecuteReader()

                While (rscd.Read())
                    cding = 0
                    con4.Open()
                    pymcmd = New MySqlCommand("select amount,ddno,remarks from payments where slipno= @slipno and dat= @dat and processof='weaving' and id= @id", con4)
                    pymcmd.Parameters.AddWithValue("@slipno", rscd.GetString(0))
                    pymcmd.Parameters.AddWithValue("@dat", dtls(i))
                    pymcmd.Parameters.AddWithValue("@id", cmbnam.Text)
                    pymtrdr = pymcmd.ExecuteReader()
                    Try
                        ' cding totals the slip's amounts, while cd and sm keep the ddno and
                        ' remarks of its last row.
                        While (pymtrdr.Read())
                            cding = cding + pymtrdr.GetValue(0)
                            cd = pymtrdr.GetValue(1)
                            sm = pymtrdr.GetValue(2)
                        End While
                        pymtrdr.Close()

                    Catch ex As Exception
                        pymtrdr.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' A slip whose amounts total exactly zero produces no row.
                    If Not Decimal.Compare(cding, 0) = 0 Then
                        ' Payment rows show the payment in the payment column with recval beside
                        ' it and lower fnobal by the amount; a balance of 170 with a payment of 70
                        ' becomes 100.
                        ListView1.Items.Add(dtls(i))
                        ListView1.Items(headtot).SubItems.Add(" Pyt. Aganst W.Carpet  " & sm)
                        ListView1.Items(headtot).SubItems.Add(cd)
                        ListView1.Items(headtot).SubItems.Add("0")
                        ListView1.Items(headtot).SubItems.Add(cding)
                        ListView1.Items(headtot).SubItems.Add(recval)
                        ListView1.Items(headtot).SubItems.Add("0")
                        ListView1.Items(headtot).BackColor = Color.LightGreen
                        fnobal -= cding
                        ListView1.Items(headtot).SubItems.Add(fnobal)
                        headtot = headtot + 1
                    End If


                End While
                rscd.Close()

                ' con2 is closed after each date so that the next date can open it again.
                con2.Close()
            End If
        Next
    End Sub
End Class
