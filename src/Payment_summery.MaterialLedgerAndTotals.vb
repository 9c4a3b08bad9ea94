' Builds supplier ledgers and balance summaries in ListView1 from the MySQL purchase, payment and
' netbal tables. It keeps only rows whose date passes CheckGreaterMonth against the Datfrom and
' Datto texts. load_purmat lists one supplier (cmbnam), or one bill when cmbbilno has text: an
' opening-balance row, then purchases and payments merged by date with a running balance.
' load_purmatall and load_datallpur instead give one row per supplier for material and carpet
' purchases, each with a net balance and a cumulative total. The code never opens con, so it must
' already be open, while con2, con3 and con4 are opened and closed around queries nested inside a
' reader on con.
Imports MySql.Data.MySqlClient

Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row 0 is always the opening balance, and later rows follow date order with the running
    ''' balance in the last column. ck7 holds the index of the next ListView item, so each Items.Add
    ''' must be followed by exactly one ck7 increment or later SubItems calls land on the wrong row.
    ''' </summary>
    Public Sub load_purmat()
        Dim rem1 As String
        ListView1.Items.Clear()
        Dim str As String
        Dim cmd, cmd2, cmd1, cmd3, cmd7 As MySqlCommand
        Dim flag As Boolean
        Dim Rd As MySqlDataReader
        Dim k As Integer
        Dim tdtnet, tdtnetcon As Decimal
        Dim ca As Integer
        ' gt is the running balance. It starts at the opening balance, rises by each bill's net
        ' (goods plus tax) and falls by each payment.
        Dim gt As Decimal
        Dim rd1, rd21, rd5 As MySqlDataReader
        Dim vrno As String
        Dim ck7 As Integer = 0
        Dim tdto2, tdvae As Decimal
        Dim flag2 As Boolean
        Dim payam1 As Decimal
        Dim rd7 As MySqlDataReader
        Dim pch, pvch, tdcur As Decimal
        Dim dtstmi As String
        Dim hr As String

        '-----------------------------------show only opening balnce and purchased material and dated amount-------------------------------------------------------
        '-------------------------------------------------------------------Opening Balance---------------------------------------------------------------------------------------------------
        Dim opbal As Decimal = 0
        Dim opbaldate As String = ""
        Dim checkopbl As Boolean = False

        ' Only netbal rows marked as purchase material count. The last in-range row returned sets
        ' both the opening amount (column 2) and its date (column 1); with no in-range row opbal
        ' stays 0.
        str = "select * from netbal where id= @id and remark2='Purchase Material'"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Rd = cmd.ExecuteReader
        Try
            While Rd.Read
                ' A date counts as in range when CheckGreaterMonth is True for both (from, date)
                ' and (date, to); the same two-sided test recurs throughout this file.
                If CheckGreaterMonth(Datfrom.Text, Rd.GetValue(1)) = True And CheckGreaterMonth(Rd.GetValue(1), Datto.Text) = True Then
                    opbaldate = Rd.GetString(1)
                    opbal = Rd.GetValue(2)
                    checkopbl = True
                End If
            End While
            Rd.Close()
        Catch ex As Exception
            Rd.Close()
        End Try

        ' When no opening row fell in range, the first ledger row carries the report's start date
        ' instead.
        If checkopbl = True Then
            opbaldate = opbaldate
        Else
            opbaldate = Datfrom.Text
        End If

        ' The opening row puts opbal in the amount, net and balance columns and zero in the
        ' payment and tax columns, so it seeds the running balance.
        ListView1.Items.Add(opbaldate)
        ListView1.Items(ck7).SubItems.Add("Opening Balance")
        ListView1.Items(ck7).SubItems.Add("Opn Bal.")
        ListView1.Items(ck7).SubItems.Add(opbal)
        ListView1.Items(ck7).SubItems.Add("0.00")
        ListView1.Items(ck7).SubItems.Add("0.00")
        ListView1.Items(ck7).SubItems.Add(opbal)
        ListView1.Items(ck7).SubItems.Add(opbal)

        ck7 = ck7 + 1
        gt = gt + opbal
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------
        If cmbbilno.Text <> "" Then
            str = "select distinct(dat) from purchasematerial where name= @name and chno= @chno"
        Else
            str = "select distinct(dat) from purchasematerial where name= @name"

        End If
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@name", cmbnam.Text)
        If cmbbilno.Text <> "" Then cmd.Parameters.AddWithValue("@chno", cmbbilno.Text)
        Dim dt As New List(Of String)
        Dim i1, ckl1 As Integer
        'dat=  purchasematerial  date
        Rd = cmd.ExecuteReader
        While Rd.Read
            If (CheckGreaterMonth(Datfrom.Text, Rd.GetValue(0)) = True And CheckGreaterMonth(Rd.GetValue(0), Datto.Text) = True) Then
                dt.Add(Rd.GetString(0))


            End If
        End While
        Rd.Close()


        '   ----------------------------------------Filling date that will added in net balance in paymnt  from  -------------------------------------------- 
        If cmbbilno.Text <> "" Then
            str = "select distinct(dat) from payments where processof ='Purchase Material' and id= @id and slipno = @slipno"
        Else
            str = "select distinct(dat) from payments where processof ='Purchase Material' and id= @id"

        End If
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        If cmbbilno.Text <> "" Then cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        Rd = cmd.ExecuteReader
        While Rd.Read
            If cmbbilno.Text = "" Then
                If (CheckGreaterMonth(Datfrom.Text, Rd.GetValue(0)) = True And CheckGreaterMonth(Rd.GetValue(0), Datto.Text) = True) Then
                    flag = False
                    For i1 = 0 To dt.Count - 1
                        If Rd.GetString(0) = dt(i1) Then
                            flag = True
                            Exit For
                        End If
                    Next
                    If flag = False Then

                        dt.Add(Rd.GetString(0))


                    End If
                End If
            Else
                flag2 = False
                For i1 = 0 To dt.Count - 1
                    If Rd.GetString(0) = dt(i1) Then
                        flag2 = True
                        Exit For
                    End If
                Next
                If flag2 = False Then

                    dt.Add(Rd.GetString(0))


                End If
            End If

        End While
        Rd.Close()
        '  --------------------------------to shorting date from oldest to newest--------------------------------------------------------------------------------
        For ckl1 = 1 To dt.Count - 1
            For i1 = 1 To dt.Count - ckl1
                If CheckGreaterMonth(dt(i1 - 1), dt(i1)) = True Then
                Else
                    dtstmi = dt(i1)
                    dt(i1) = dt(i1 - 1)
                    dt(i1 - 1) = dtstmi

                End If


            Next i1
        Next ckl1
        '   ----------------------------------------------------------------------------------------------
        flag = False

        Dim rd9 As MySqlDataReader

        ' Within each date all purchase rows (one per bill number) come before all payment rows
        ' (one per ddno). So on a shared date the balance first rises by the purchases and then
        ' falls by the payments.
        For k = 0 To dt.Count - 1  ' to take all dates from purchase and from payment one by one
            flag = False


            If cmbbilno.Text <> "" Then
                str = "select distinct(chno) from purchasematerial where dat= @dat and name= @name and chno= @chno"
            Else
                str = "select distinct(chno) from purchasematerial where dat= @dat and name= @name"
            End If
            cmd1 = New MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@dat", dt(k))
            cmd1.Parameters.AddWithValue("@name", cmbnam.Text)
            If cmbbilno.Text <> "" Then cmd1.Parameters.AddWithValue("@chno", cmbbilno.Text)
            ' rd1 stays open on con while its rows are handled, and a MySQL connection serves only
            ' one open reader at a time. That is why the nested queries below run on con2 and
            ' con3.
            rd1 = cmd1.ExecuteReader
            While rd1.Read
                ' Totals are reset for each bill number, so one bill's amounts never carry into
                ' the next.
                vrno = ""
                ca = 0
                pch = 0
                tdto2 = 0
                pvch = 0
                tdvae = 0
                tdcur = 0

                vrno = rd1.GetString(0)
                'all data of particular item of particular purchase of particular date
                con2.Open()
                ' This pass totals the bill's goods value and tax. Each line is quantity times
                ' rate, and its tax is that value times the vat percent. Example: quantity 10,
                ' rate 12.5 and vat 5 give pch 125, tdto2 += 125 and tdvae += 6.25.
                str = "select quantity,rate,vat from purchasematerial where dat= @dat and chno= @chno and name= @name"
                cmd3 = New MySqlCommand(str, con2)
                cmd3.Parameters.AddWithValue("@dat", dt(k))
                cmd3.Parameters.AddWithValue("@chno", rd1.GetString(0))
                cmd3.Parameters.AddWithValue("@name", cmbnam.Text)
                rd5 = cmd3.ExecuteReader
                Try
                    While rd5.Read
                        pch = rd5.GetValue(0) * rd5.GetValue(1)
                        pvch = rd5.GetValue(2)
                        ' Format returns text that is turned back into Decimal on addition, so
                        ' each line is rounded to two places before summing. For example, 3 ×
                        ' 3.333 = 9.999 adds 10.00.
                        tdto2 = tdto2 + Format(pch, "0.00")
                        tdvae = tdvae + Format((pch * pvch / 100), "0.00")
                    End While
                    con2.Close()
                    rd5.Close()

                Catch ex As Exception
                    con2.Close()
                    rd5.Close()
                End Try
                ' All data end 
                con3.Open()

                ' This second query is read only once, to take columns 4 and 5 of the bill's first
                ' item row for the description. The amounts come from the totals above.
                str = "select * from purchasematerial where dat= @dat and chno= @chno and name= @name"
                cmd2 = New MySqlCommand(str, con3)
                cmd2.Parameters.AddWithValue("@dat", dt(k))
                cmd2.Parameters.AddWithValue("@chno", rd1.GetString(0))
                cmd2.Parameters.AddWithValue("@name", cmbnam.Text)
                rd9 = cmd2.ExecuteReader
                Try
                    rd9.Read()
                    flag = True
                    If ca = 0 Then
                        ListView1.Items.Add(dt(k))
                        ListView1.Items(ck7).SubItems.Add(rd9.GetValue(4) & " / " & rd9.GetValue(5))

                        ListView1.Items(ck7).SubItems.Add(rd1.GetString(0))
                    Else
                        ListView1.Items.Add("-")
                        ListView1.Items(ck7).SubItems.Add("-")
                        ListView1.Items(ck7).SubItems.Add("-")
                    End If
                    ' The bill row holds the goods value, a payment of 0, the tax, the net and the
                    ' new balance. With tdto2 125 and tdvae 6.25, tdtnet is 131.25, and an opening
                    ' balance of 1000 becomes 1131.25.
                    ListView1.Items(ck7).SubItems.Add(tdto2)
                    ListView1.Items(ck7).SubItems.Add("0")
                    tdtnetcon = 0
                    tdtnet = 0
                    ListView1.Items(ck7).SubItems.Add(tdvae)

                    tdtnet = tdto2 + tdvae

                    gt = gt + tdtnet
                    If ca = 0 Then
                        ListView1.Items(ck7).SubItems.Add(tdtnet)
                        ListView1.Items(ck7).SubItems.Add(gt)
                    Else
                        ListView1.Items(ck7).SubItems.Add(0)
                        ListView1.Items(ck7).SubItems.Add("0.00")

                        ListView1.Items(ck7).SubItems.Add(gt)
                    End If
                    ck7 = ck7 + 1
                    ca = ca + 1
                Catch ex As Exception

                End Try
                ' Both are closed for each bill because con3 is opened again on the next pass of
                ' the loop, and opening an already open connection throws.
                rd9.Close()
                con3.Close()
            End While
            rd1.Close()

            ' Payments for the date are grouped by ddno through rd21 on con2. Each group's amounts
            ' are then summed on con4 while rd21 is still open.
            con2.Open()

            If cmbbilno.Text <> "" Then
                str = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Material' and id= @id and slipno = @slipno"
            Else
                str = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Material' and id= @id"

            End If

            cmd1 = New MySqlCommand(str, con2)
            cmd1.Parameters.AddWithValue("@dat", dt(k))
            cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
            If cmbbilno.Text <> "" Then cmd1.Parameters.AddWithValue("@slipno", cmbbilno.Text)
            rd21 = cmd1.ExecuteReader
            While rd21.Read
                ' payam1 is reset for each ddno, so each ddno gets its own ledger row.
                payam1 = 0
                con4.Open()
                If cmbbilno.Text <> "" Then
                    str = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Material' and id= @id and ddno = @ddno and slipno = @slipno"
                Else
                    str = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Material' and id= @id and ddno = @ddno"
                End If

                cmd7 = New MySqlCommand(str, con4)
                cmd7.Parameters.AddWithValue("@dat", dt(k))
                cmd7.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd7.Parameters.AddWithValue("@ddno", rd21.GetString(0))
                If cmbbilno.Text <> "" Then cmd7.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                rd7 = cmd7.ExecuteReader

                Try
                    While rd7.Read
                        ' payam1 adds every payment row for this date and ddno. rem1 keeps the
                        ' ddno column of the last row read and becomes the row's reference column.
                        payam1 = payam1 + rd7.GetValue(0)
                        rem1 = rd7.GetValue(1)
                    End While
                    rd7.Close()
                    con4.Close()

                Catch ex As Exception

                    rd7.Close()
                    con4.Close()
                End Try
                hr = "Purchase Material"
                ' A ddno whose amounts sum to 0 produces no row. Otherwise the row shows the sum
                ' in the payment column, is tinted green and lowers the balance: 1131.25 after a
                ' 500 payment becomes 631.25.
                If payam1 <> 0 Then
                    ListView1.Items.Add(dt(k))
                    ListView1.Items(ck7).SubItems.Add("Pay Aganst  " & hr)
                    ListView1.Items(ck7).SubItems.Add(rem1)
                    ListView1.Items(ck7).SubItems.Add("0")
                    ListView1.Items(ck7).SubItems.Add(payam1)

                    ListView1.Items(ck7).SubItems.Add("0")
                    ListView1.Items(ck7).SubItems.Add("0")
                    ListView1.Items(ck7).BackColor = Color.LightGreen
                    gt = gt - payam1
                    ListView1.Items(ck7).SubItems.Add(gt)
                    ck7 = ck7 + 1
                End If
            End While
            con2.Close()
            rd21.Close()

        Next
    End Sub

    ''' <summary>
    ''' One row per supplier for material purchases: serial number, name, 0, purchases in range,
    ''' payments in range, opening balance, net balance, and the cumulative total so far. ijk is the
    ''' ListView index and p the serial shown.
    ''' </summary>
    Public Sub load_purmatall()
        ListView1.Items.Clear()
        Dim cmd2 As MySqlCommand

        Dim compl As New List(Of String)
        Dim sno8 As Integer
        Dim totdtto As Decimal
        Dim str As String
        Dim gtot As Decimal
        Dim ijk As Integer = 0
        Dim cmd As MySqlCommand
        Dim rd As MySqlDataReader
        Dim c As Integer
        Dim p As Integer
        Dim opdate As String = ""
        Dim namelst As New List(Of String)
        Dim opcmp As String
        ' Names equal to any of these four fixed office names are left out of the supplier list.
        ' id2, id3 and id4 are form fields, so these assignments keep their values after the
        ' method returns.
        opcmp = "HEAD OFFICE-SRINAGAR"
        id2 = "HEAD OFFICE"
        id3 = "B.O. DELHI"
        id4 = "B.O.DELHI"
        str = "select distinct(name)from purchasematerial where name <> @opcmp and name <> @id2 and name <> @id3 and name <> @id4 order by name "
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@opcmp", opcmp)
        cmd.Parameters.AddWithValue("@id2", id2)
        cmd.Parameters.AddWithValue("@id3", id3)
        cmd.Parameters.AddWithValue("@id4", id4)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                namelst.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try
        Dim bmdt, compl2 As String
        Dim amt3, amt2, amt4 As Decimal
        '------------------------------------------------------show with net opening balance-----------------------------------------------------------------------------------------
        Dim opbal As Decimal = 0
        Dim act As Boolean
        Dim tamt As Decimal = 0
        c = 0
        p = 1
        For c = 0 To namelst.Count - 1
            ' netbal is read here with no remark or date filter. The last row returned sets opbal,
            ' and a name with no netbal row keeps 0.
            str = "select * from netbal where id= @id"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", namelst(c))
            rd = cmd.ExecuteReader
            opbal = 0
            Try
                While rd.Read

                    opbal = rd.GetValue(2)

                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try

            bmdt = Datfrom.Text
            sno8 = 0
            amt2 = 0
            amt4 = 0
            totdtto = 0
            compl2 = ""

            '------------------------------------------------------------total purchase amount-----------------------------------------------------------------------

            str = "select * from purchasematerial where name= @name"
            ' Purchases add column 8 of each row whose column 0 date is in range, each rounded to
            ' a whole number first: 1234.6 adds 1235.
            cmd2 = New MySqlCommand(str, con)
            cmd2.Parameters.AddWithValue("@name", namelst(c))
            Rd = cmd2.ExecuteReader
            Try

                While Rd.Read
                    compl2 = Rd.GetValue(9)
                    act = CheckGreaterMonth(Datfrom.Text, Rd.GetValue(0)) = True And CheckGreaterMonth(Rd.GetValue(0), Datto.Text) = True
                    If act = True Then
                        amt4 = Rd.GetValue(8)

                        amt2 = amt2 + Format(amt4, "0")

                    End If
                End While

                Rd.Close()
            Catch ex As Exception
                Rd.Close()
            End Try
            ' total payment with in date 
            tamt = 0
            amt3 = 0

            '--------------------------------current total payment--------------------------------------------------------------------------------------------------------
            str = "select * from payments where processof ='Purchase Material' and id= @id"
            ' Material payments for the name add column 3 of each row whose column 0 date is in
            ' range.
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", namelst(c))
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) = True And CheckGreaterMonth(rd.GetValue(0), Datto.Text) = True Then
                        amt3 = amt3 + rd.GetValue(3)
                    End If
                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try

            '--------------------------------------------------------------------------------------------------------------------------------------------------------
            tamt = amt2 - amt3 + opbal
            ' tamt is purchases minus payments plus the opening balance: 5000 − 3000 + 200 gives
            ' 2200. gtot adds each supplier's net, so the last row's final column totals all
            ' listed names.
            gtot = gtot + tamt

            ' p runs one ahead of ijk because serial numbers start at 1 while ListView indexes
            ' start at 0.
            ListView1.Items.Add(p)
            ListView1.Items(ijk).SubItems.Add(namelst(c))
            ListView1.Items(ijk).SubItems.Add(0)
            ListView1.Items(ijk).SubItems.Add(amt2)
            ListView1.Items(ijk).SubItems.Add(amt3)
            ListView1.Items(ijk).SubItems.Add(opbal)
            ListView1.Items(ijk).SubItems.Add(tamt)
            ListView1.Items(ijk).SubItems.Add(gtot)
            ijk = ijk + 1
            p = p + 1
        Next
        ijk = ijk + 1
    End Sub

    ''' <summary>
    ''' The carpet twin of load_purmatall: one row per supplier (sid) with purchases (challan below
    ''' 999, as load_datapur) and payments plus purchase remarks within the range, the opening
    ''' balance, the net for each supplier and a cumulative total.
    ''' </summary>
    Public Sub load_datallpur()
        ListView1.Items.Clear()
        Dim str As String
        Dim cmd As MySqlCommand
        Dim rd As MySqlDataReader
        Dim namelst As New List(Of String)
        Dim amt2, amt3, opbal, tamt, gtot As Decimal
        ' Supplier ids come from the carpet purchase table, leaving out two fixed office names.
        ' Each id adds exactly one ListView item after the Clear, so c serves as both the list
        ' index and the item index.
        str = "select distinct(sid) from purchase where sid <> @opcmp and sid <> @id2 order by sid"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@opcmp", "HEAD OFFICE-SRINAGAR")
        cmd.Parameters.AddWithValue("@id2", "HEAD OFFICE")
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                namelst.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try
        For c As Integer = 0 To namelst.Count - 1
            opbal = 0
            amt2 = 0
            amt3 = 0
            ' Only netbal rows marked for carpet purchases with a date in range count, and the
            ' last such row read sets opbal.
            str = "select * from netbal where id= @id and remark2 ='purchase carpet'"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", namelst(c))
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    If CheckGreaterMonth(Datfrom.Text, rd.GetValue(1)) = True And CheckGreaterMonth(rd.GetValue(1), Datto.Text) = True Then
                        opbal = rd.GetValue(2)
                    End If
                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try

            str = "select * from purchase where sid= @sid"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@sid", namelst(c))
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    If rd.GetValue(2) < 999 And CheckGreaterMonth(Datfrom.Text, rd.GetValue(1)) = True And CheckGreaterMonth(rd.GetValue(1), Datto.Text) = True Then
                        cAREA = 0
                        If rd.GetString(10) = "M" Then calculateArea(rd.GetString(7), "Meter")
                        If rd.GetString(10) = "F" Then calculateArea(rd.GetString(7), "Feet")
                        If rd.GetString(10) = "Y" Then calculateArea(rd.GetString(7), "Yard")
                        If rd.GetString(10) = "I" Then calculateArea(rd.GetString(7), "Inch")
                        If rd.GetString(10) = "P" Then calculateArea(rd.GetString(7), "Piece")
                        ' The purchase value is area times the rate in column 9, rounded to a
                        ' whole number per row.
                        amt2 = amt2 + Format(cAREA * rd.GetValue(9), "0")
                        amt3 = amt3 + rd.GetValue(11)
                    End If
                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try

            ' Carpet payments in range are added into the same amt3, so the payment column
            ' combines column 11 of the purchases with the payments table.
            str = "select * from payments where processof ='Purchase Carpet' and id= @id"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", namelst(c))
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) = True And CheckGreaterMonth(rd.GetValue(0), Datto.Text) = True Then
                        amt3 = amt3 + rd.GetValue(3)
                    End If
                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try

            ' Same net formula as load_purmatall, purchases minus payments plus the opening
            ' balance, accumulated into gtot.
            tamt = amt2 - amt3 + opbal
            gtot = gtot + tamt
            ListView1.Items.Add(c + 1)
            ListView1.Items(c).SubItems.Add(namelst(c))
            ListView1.Items(c).SubItems.Add(0)
            ListView1.Items(c).SubItems.Add(amt2)
            ListView1.Items(c).SubItems.Add(amt3)
            ListView1.Items(c).SubItems.Add(opbal)
            ListView1.Items(c).SubItems.Add(tamt)
            ListView1.Items(c).SubItems.Add(gtot)
        Next
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' With the finishing option selected, a finishing type must be chosen. An empty choice
        ' shows a message and stops before fin_data runs; any other option goes to showpaymnt.
        If rdofinishing.Checked = True Then
            If cmbIfintyp.Text = "" Then
                MsgBox("Please select Finishing Type")
                Exit Sub
            Else
                fin_data()
            End If
        Else
            showpaymnt()
        End If

    End Sub
    ''' <summary>
    ''' Reloads cmbIfintyp with each distinct finishing name and adds the same names to its
    ''' autocomplete source. The text and items are cleared first, so a repeated call does not
    ''' duplicate drop-down entries.
    ''' </summary>
    Function lod_fid()
        cmbIfintyp.Text = ""
        cmbIfintyp.Items.Clear()
        Dim str As String
        str = "select distinct(finishingname) from finishingtype"
        Dim cmd As MySqlCommand
        Dim rd As MySqlDataReader
        Try
            cmd = New MySqlCommand(str, con)
            rd = cmd.ExecuteReader
            While rd.Read
                cmbIfintyp.Items.Add(rd.GetString(0))
                cmbIfintyp.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception

            rd.Close()
        End Try
    End Function

End Class
