' Builds a finishing-account statement in ListView1 for the party in cmbnam, optionally narrowed
' to one bill or slip number from cmbbilno. Control runs in a fixed order: an opening-balance row
' is written first, then the distinct dates from finrec and Finishing payments inside the date
' window are merged into dbl, sorted, and each date is expanded into bill rows and, where needed,
' payment rows. A running total tot and the row index primark are shared by all these steps, so
' each row builds on the balance left by the row before it. con must already be open; con1 to con4
' are opened and closed around nested queries so that their readers can run while dr is still
' reading on con.
Imports System.Math
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_fnsrdata()
        ' Clearing first keeps primark, which starts at 0, equal to the index of each newly added
        ' item, because every SubItems call addresses the row through Items(primark).
        ListView1.Items.Clear()

        Dim cmd, cmd1, cmd2, cmd3 As MySqlCommand
        Dim dr, dr1, dr2, dr3 As MySqlDataReader
        Dim query, query1, query2 As String

        ' Several of these locals, such as grcode, custcode and unit, are declared but never
        ' assigned in this method.
        Dim dt(), grcode, grcode1, custcode, cutname, itname, itcode, unit As String
        Dim qty, rate, amt, obamt, obamt1 As Decimal
        Dim tot As Decimal = 0
        Dim primark As Integer = 0
        Dim opdate As String = ""
        ' opflag stores a Boolean as the string "True" or "False"; the later test compares it back
        ' through implicit conversion.
        Dim opflag As String = CStr(False)
        Dim flag As New Boolean
        Dim j As Integer = 0
        Dim dbl As New List(Of String)
        Dim tmp As String
        Dim i As Integer

        'open all bills con
        If cmbbilno.Text = "" Then
            ' An opening balance is read only when no bill number is selected; a single bill
            ' starts from zero.
            query = "select * from netbal where id= @id"
            cmd3 = New MySqlCommand(query, con)
            cmd3.Parameters.AddWithValue("@id", cmbnam.Text)
            dr3 = cmd3.ExecuteReader
            While dr3.Read
                ' Column 1 of netbal is compared with Datfrom and Datto through CheckGreaterMonth;
                ' if several rows pass, the last one read sets opdate and obamt.
                If CheckGreaterMonth(Datfrom.Text, dr3.GetValue(1)) = True And CheckGreaterMonth(dr3.GetValue(1), Datto.Text) = True Then
                    opdate = dr3.GetString(1)
                    obamt = dr3.GetValue(2)
                    opflag = CStr(True)
                End If
            End While
            dr3.Close()


        Else
            obamt = 0.0
        End If


        ' Without a matching netbal row, the opening row is dated at Datfrom and carries whatever
        ' obamt holds, 0 when it was never assigned.
        If opflag = True Then
            opdate = opdate
        Else : opdate = Datfrom.Text

        End If

        ' Opening row layout: date, description, reference, then obamt in the amount column, zeros
        ' for paid and the current column, and obamt as both the row balance and the running
        ' total.
        ListView1.Items.Add(opdate)
        ListView1.Items(primark).SubItems.Add("Opening Balance ")
        ListView1.Items(primark).SubItems.Add("Opn.Bal.")
        ListView1.Items(primark).SubItems.Add(obamt)
        ListView1.Items(primark).SubItems.Add("0.00")
        ListView1.Items(primark).SubItems.Add("0.00")
        ListView1.Items(primark).SubItems.Add(obamt)
        ListView1.Items(primark).SubItems.Add(obamt)
        primark = primark + 1
        ' tot begins at the opening balance, so every later balance in the last column is
        ' cumulative from it.
        tot = tot + obamt


        If cmbbilno.Text = "" Then
            query = "select distinct(dat) from finrec where id= @id"
        Else
            query = "select distinct(dat) from finrec where id= @id and gpno = @gpno"
        End If
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        ' Both parameters are always added; when the query has no @gpno placeholder the extra one
        ' is not referenced.
        cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
        dr = cmd.ExecuteReader
        Try

            While dr.Read
                'Find new dates of bills
                If CheckBox1.Checked = True Then
                    If CheckGreaterMonth(TextBox1.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        dbl.Add(dr.GetString(0))

                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        dbl.Add(dr.GetString(0))
                    End If
                End If

            End While
            dr.Close()
        Catch ex As Exception
            ' A read failure only closes the reader, leaving dbl with whatever dates were
            ' collected before it.
            dr.Close()
        End Try

        If cmbbilno.Text = "" Then
            ' The same window filter is applied to Finishing payment dates, but here the bill
            ' number is matched against slipno instead of gpno.
            query = "select distinct(dat) from payments where processof='Finishing'and id= @id"
        Else
            query = "select distinct(dat) from payments where processof='Finishing'and id= @id and slipno = @slipno"
        End If

        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                'Find new dates of bills
                If CheckBox1.Checked = True Then
                    If CheckGreaterMonth(TextBox1.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        flag = False
                        ' A linear scan merges payment dates into dbl without duplicates, so a
                        ' date with both a bill and a payment is processed once.
                        For i = 0 To dbl.Count - 1
                            If dr.GetString(0) = dbl.Item(i) Then
                                flag = True
                                Exit For
                            End If
                        Next
                        If flag = False Then
                            dbl.Add(dr.GetString(0))
                        End If
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        flag = False
                        For i = 0 To dbl.Count - 1
                            If dr.GetString(0) = dbl.Item(i) Then
                                flag = True
                                Exit For
                            End If
                        Next
                        If flag = False Then
                            dbl.Add(dr.GetString(0))
                        End If

                    End If
                End If
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        'arrange dates with new bills
        For i = 1 To dbl.Count - 1
            ' Bubble sort: adjacent dates are swapped whenever CheckGreaterMonth does not return
            ' True for the pair in their current order. For three dates, i takes 1 and 2, giving
            ' two passes of 2 and then 1 comparisons.
            For k = 1 To dbl.Count - i
                If CheckGreaterMonth(dbl.Item(k - 1), dbl.Item(k)) = True Then
                Else
                    tmp = dbl.Item(k)
                    dbl.Item(k) = dbl.Item(k - 1)
                    dbl.Item(k - 1) = tmp
                End If
            Next
        Next



        ' For check new bill data
        Dim billflag As Boolean = False
        ' bilchk counts bill rows written but is not read afterwards.
        Dim bilchk As Integer = 0

        For i = 0 To dbl.Count - 1
            ' billflag decides, after this date's bills are processed, whether payment rows are
            ' written separately for the date.
            billflag = False
            Dim obamt1n As Decimal = 0
            cmd1 = New MySqlCommand
            Dim interv As Integer = 0
            Dim advamt As Decimal = 0
            Dim rcvdamt As Decimal = 0
            Dim discamt As Decimal = 0
            Dim rectot As Decimal = 0
            Dim obamt1b As Decimal = 0
            Dim curmb As Decimal = 0
            Dim cm As Decimal = 0
            Dim qry1 As String
            Dim ladj As Decimal = 0
            Dim ordarea As Decimal = 0
            Dim totarea As Decimal = 0
            Dim ordqty As Integer = 0
            Dim aduadj As Decimal = 0
            Dim returnpcs As Integer = 0
            ' paydone makes the payment total for a date go into the first bill row only; later
            ' bill rows on the same date add 0 paid.
            Dim paydone As Boolean = False

            'Change bill no in finrec table
            If cmbbilno.Text = "" Then
                qry1 = "select * from finrec where dat=@dat and id= @id"
            Else
                qry1 = "select * from finrec where dat=@dat and id= @id and gpno = @gpno"
            End If

            cmd = New MySqlCommand(qry1, con)
            cmd.Parameters.AddWithValue("@dat", dbl.Item(i))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
            dr = cmd.ExecuteReader
            Try
                While dr.Read
                    ' Each finrec row is checked against the same window as before, using TextBox1
                    ' or Datfrom as the start depending on CheckBox1.
                    If CheckGreaterMonth(If(CheckBox1.Checked, TextBox1.Text, Datfrom.Text), dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        ordqty = 0
                        ' Resetting billflag per bill row means only the inner lookup of the last
                        ' bill row on the date decides whether separate payment rows follow.
                        billflag = False

                        Try
                            ' Column 14 holds the measuring unit. Any other value skips
                            ' calculateArea without notice; a failing read makes the area 0.
                            If dr.GetString(14) = "Meter" Then
                                calculateArea(dr.GetString(8), "Meter")
                            ElseIf dr.GetString(14) = "Feet" Then
                                calculateArea(dr.GetString(8), "Feet")
                            ElseIf dr.GetString(14) = "Yard" Then
                                calculateArea(dr.GetString(8), "Yard")
                            ElseIf dr.GetString(14) = "Inch" Then
                                calculateArea(dr.GetString(8), "Inch")
                            ElseIf dr.GetString(14) = "Piece" Then
                                calculateArea(dr.GetString(8), "Piece")
                            End If
                        Catch ex As Exception
                            ' If any column read or calculateArea throws, cAREA is forced to 0,
                            ' which makes this bill's area total 0 as well.
                            cAREA = 0
                        End Try

                        ' Column 9 is converted implicitly to Integer; a non-numeric value throws
                        ' and the outer handler stops processing the remaining bill rows of this
                        ' date.
                        ordqty = dr.GetString(9)
                        ' con1 gives the nested reader its own connection because dr is still open
                        ' on con.
                        con1.Open()
                        Dim dat2 As String = ""
                        Dim Mn As String = ""
                        Dim year As String = ""
                        Dim osno As String = ""
                        Dim advqty As Decimal = 0

                        'change bill no internal and external variable
                        If cmbbilno.Text = "" Then
                            ' The inner lookup matches the current row by columns 3, 16 and 1 of
                            ' finrec, passed in as osno, cno and gpno.
                            qry1 = "select * from finrec where osno=@osno and cno=@cno and gpno =@gpno"
                        Else
                            qry1 = "select * from finrec where osno=@osno and cno=@cno and gpno =@gpno and gpno = @bilno"
                        End If

                        cmd1 = New MySqlCommand(qry1, con1)
                        cmd1.Parameters.AddWithValue("@osno", dr.GetString(3))
                        cmd1.Parameters.AddWithValue("@cno", dr.GetString(16))
                        cmd1.Parameters.AddWithValue("@gpno", dr.GetString(1))
                        cmd1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                        dr1 = cmd1.ExecuteReader

                        Try
                            ' The loop only reports whether any row exists; the values read after
                            ' it come from the reader's position once the loop ends.
                            While dr1.Read
                                billflag = True
                            End While

                            dat2 = dr1.GetString(5)
                            Mn = dr1.GetString(6)
                            year = dr1.GetString(8)
                            osno = dr1.GetString(1)
                            ListView1.Items.Add(dr.GetString(0))
                            ' The description joins column 8, Mn, dat2 and the piece count with
                            ' slashes, ending in " Pcs".
                            ListView1.Items(primark).SubItems.Add(dr1.GetString(8) & "/" & Mn & "/" & dat2 & "/" & CStr(ordqty) & " Pcs")

                            ListView1.Items(primark).SubItems.Add(dr1.GetString(1))
                            Try
                                ' A missing or unconvertible column 10 sets the per-piece factor
                                ' to 0, so totarea becomes 0.
                                ordarea = dr1.GetString(10)
                                advqty = 0
                            Catch ex As Exception
                                ordarea = 0
                                advqty = 0

                            End Try
                            Try
                                aduadj = dr1.GetString(19)
                                ' Format rounds to two decimals before conversion back to Decimal;
                                ' for example cAREA 2.5, ordarea 4 and ordqty 12 give 120.00.
                                totarea = Format(cAREA * ordarea * ordqty, "0.00")
                                ' advqty is 0 at this point in every branch, so curmb comes out as
                                ' 0.
                                curmb = Format(cAREA * advqty * ordqty, "0.00")
                                ListView1.Items(primark).SubItems.Add(totarea)
                                ordarea = 0
                                advqty = 0
                                dr1.Close()
                                con1.Close()
                            Catch ex As Exception
                                ' A failure reading column 19 still fills the amount column with
                                ' 0, keeping the subitem count in step with the column layout.
                                ListView1.Items(primark).SubItems.Add("0")
                                dr1.Close()
                                con1.Close()
                            End Try
                        Catch ex As Exception
                            dr1.Close()
                            con1.Close()
                        End Try
                        dr1.Close()


                        obamt1 = 0
                        obamt = 0
                        ' con3 is a separate connection so the payment query can run while dr
                        ' remains open on con.
                        con3.Open()

                        'Bill no extra condition added
                        If cmbbilno.Text = "" Then
                            qry1 = "select amount from payments where dat=@dat  and processof='Finishing'and id= @id"
                        Else
                            qry1 = "select amount from payments where dat=@dat  and processof='Finishing'and id= @id and slipno = @gpno"
                        End If

                        cmd2 = New MySqlCommand(qry1, con3)
                        cmd2.Parameters.AddWithValue("@dat", dbl.Item(i))
                        cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                        cmd2.Parameters.AddWithValue("@gpno", cmbbilno.Text)
                        dr2 = cmd2.ExecuteReader
                        Try
                            ' On the first bill row of the date every matching payment amount is
                            ' summed; paydone then skips the loop for the rest of the date.
                            While Not paydone AndAlso dr2.Read
                                obamt1 += dr2.GetValue(0)
                            End While
                            paydone = True
                            ' The paid column shows payments plus the adjustment from column 19,
                            ' both of which reduce the bill's balance.
                            ListView1.Items(primark).SubItems.Add(obamt1 + aduadj)

                        Catch ex As Exception

                            ListView1.Items(primark).SubItems.Add("0")
                        Finally
                            dr2.Close()
                            con3.Close()

                        End Try

                        ' Bill balance is area total minus payments and adjustment plus curmb; for
                        ' totarea 120.00, obamt1 50 and aduadj 10 it is 60, and tot rises by 60.
                        rectot = totarea - obamt1 - aduadj + curmb
                        tot += rectot
                        ' amt keeps the last bill's curmb and is shown later in any payment row
                        ' for this date.
                        amt = curmb
                        ListView1.Items(primark).SubItems.Add(curmb)
                        ListView1.Items(primark).SubItems.Add(rectot)
                        ListView1.Items(primark).SubItems.Add(tot)
                        dr2.Close()
                        con3.Close()
                        primark += 1
                        bilchk = bilchk + 1
                    End If
                End While

                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try

            ' Separate payment rows are written only when the last bill row's inner lookup found
            ' nothing, or the date had no qualifying bill rows at all.
            If billflag = False Then
                con2.Open()

                'Bill no extra condition added
                If cmbbilno.Text = "" Then
                    ' Payments are grouped by distinct slip number, so one green row is written
                    ' per slip on that date.
                    query1 = "select distinct(slipno) from payments where dat=@dat and processof='Finishing'and id= @id"
                Else
                    query1 = "select distinct(slipno) from payments where dat=@dat and processof='Finishing'and id= @id and slipno = @slipno"
                End If

                cmd = New MySqlCommand(query1, con2)
                cmd.Parameters.AddWithValue("@dat", dbl.Item(i))
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                dr = cmd.ExecuteReader
                While dr.Read
                    Dim totamt As Decimal = 0
                    Dim [rem] As String
                    Dim ddno1 As String
                    ' con4 serves the per-slip query while dr stays open on con2.
                    con4.Open()

                    qry1 = "select amount,ddno,remarks from payments where slipno=@slipno and dat=@dat and processof='Finishing'and id= @id"

                    cmd2 = New MySqlCommand(qry1, con4)
                    cmd2.Parameters.AddWithValue("@slipno", dr.GetString(0))
                    cmd2.Parameters.AddWithValue("@dat", dbl.Item(i))
                    cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                    dr2 = cmd2.ExecuteReader
                    Try
                        While dr2.Read
                            ' Amounts are summed across the slip, while ddno1 and the remark keep
                            ' the values from its last row.
                            totamt += dr2.GetValue(0)
                            ddno1 = dr2.GetValue(1).ToString
                            [rem] = dr2.GetValue(2).ToString
                        End While

                        dr2.Close()
                    Catch ex As Exception
                        dr2.Close()
                        con4.Close()

                    End Try

                    con4.Close()
                    ' Slips totalling zero produce no row, and primark is advanced only when a row
                    ' is actually added.
                    If totamt <> 0.0 Then
                        ListView1.Items.Add(dbl.Item(i))
                        ListView1.Items(primark).SubItems.Add(" Pyt. Aganst F.Carpet  " & [rem])
                        ListView1.Items(primark).SubItems.Add(ddno1)
                        ListView1.Items(primark).SubItems.Add("0")
                        ListView1.Items(primark).SubItems.Add(totamt)
                        ListView1.Items(primark).SubItems.Add(amt)
                        ListView1.Items(primark).SubItems.Add("0")
                        ListView1.Items(primark).BackColor = Color.LightGreen
                        ' Payments lower the running total, so the last column shows the balance
                        ' after this slip.
                        tot -= totamt

                        ListView1.Items(primark).SubItems.Add(tot)
                        primark += 1
                    End If
                End While
                dr.Close()
                con2.Close()
            End If
        Next
    End Sub

End Class
