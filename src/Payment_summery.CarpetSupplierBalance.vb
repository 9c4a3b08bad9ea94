' Works out a running balance for the supplier named in cmbnam and shows it in lblamt with a Cr or
' Dr label. It starts from the opening amount in netbal. It then collects the purchase dates and
' 'Purchase Carpet' payment dates in range, sorts them with CheckGreaterMonth, and for each date
' adds the value of purchase rows and subtracts the payments grouped by slip number. The outer
' readers run on con, and nested queries open con2, con3 or con4, because one MySQL connection
' allows only one open reader at a time. The method also writes TextBox1 and overwrites Datfrom as
' side effects.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_datapuramt()


        Dim dr2 As MySqlDataReader
        Dim n As Integer = 0

        'select dat and create a array and increment 
        Dim datecounter As New List(Of String)

        'select slip number and reduce amount

        Dim str1 As String
        Dim sql2 As String
        Dim str3 As String
        Dim flag, Ch As Boolean
        Dim dr6, dr7 As MySqlDataReader
        Dim tcount, count As Integer
        Dim qry As String
        Dim sino As Integer
        Dim stdrsid, stdrcolor As String
        Dim strsql As String
        Dim sndr As MySqlDataReader
        Dim stMoveno, stNarrent2 As String
        Dim p2, p1 As MySqlCommand
        Dim c5 As MySqlCommand
        Dim stpursid As String
        Dim stpurtype As Decimal
        Dim dbpidr, dbpirec, dbpiamt, dbpirate, dbpidrrow, flatAmt, dbpiflat As Decimal
        Dim dbpiqty, dbpiarea, dbpicr, dbpibal, dbpitot, dbpinet As Decimal
        Dim cnt As Integer
        Dim s1, s2 As String
        Dim c4 As MySqlCommand
        Dim cc As MySqlCommand
        Dim mm As MySqlDataReader

        Dim drr3 As MySqlDataReader
        Dim s4 As String
        Dim rowamount As Decimal
        Dim mbal As Decimal = 0.0
        Dim baldate As String = ""
        ' flagbal becomes True only when netbal has a row for the supplier, and it then decides
        ' which start date filters the purchase dates.
        Dim flagbal As String = False
        Dim opbal As Decimal = 0.0
        Dim ct3 As Integer = 0
        Dim i As Integer

        ' If several rows match, the last row read wins, because each Read overwrites both baldate
        ' and opbal.
        s1 = "select * from netbal where id= @id"
        c4 = New MySqlCommand(s1, con)
        c4.Parameters.AddWithValue("@id", cmbnam.Text)
        Try
            dr2 = c4.ExecuteReader

            While dr2.Read

                baldate = dr2.GetString(1)
                opbal = dr2.GetValue(2)
                flagbal = True
            End While
            dr2.Close()

        Catch ex As Exception
            dr2.Close()
            Exit Sub
        End Try

        ' With no netbal row, the start date falls back to the Datfrom text. Either way, TextBox1
        ' keeps the start date used to filter purchases below.
        If flagbal = True Then
            baldate = baldate
        Else
            baldate = Datfrom.Text
        End If
        TextBox1.Text = baldate
        ' Datfrom is overwritten with fixed text here, so every later use of Datfrom.Text sees
        ' that value, including the payment-date filter and the per-row purchase check.
        Datfrom.Text = "04/02/2015"

        'dr-cr text show

        mbal = mbal + opbal
        ' A purchase date is kept only when CheckGreaterMonth holds both from the start date to
        ' the row date and from the row date to Datto.
        s1 = "select distinct(dat) from purchase where sid= @sid"
        c4 = New MySqlCommand(s1, con)
        c4.Parameters.AddWithValue("@sid", cmbnam.Text)
        dr2 = c4.ExecuteReader
        Try
            While dr2.Read

                If flagbal = True Then
                    If CheckGreaterMonth(TextBox1.Text, dr2.GetValue(0)) = True And CheckGreaterMonth(dr2.GetValue(0), Datto.Text) = True Then
                        datecounter.Add(dr2.GetString(0))
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(0)) = True And CheckGreaterMonth(dr2.GetValue(0), Datto.Text) = True Then
                        datecounter.Add(dr2.GetString(0))
                    End If
                End If
            End While
            dr2.Close()
        Catch ex As Exception
            dr2.Close()
        End Try

        ' Payment dates are filtered against Datfrom.Text whatever flagbal is. A date already
        ' taken from purchases is skipped by a linear search, so datecounter holds each date
        ' string once.
        s1 = "select distinct(dat) from payments where processof='purchase carpet'and id= @id"
        c4 = New MySqlCommand(s1, con)
        c4.Parameters.AddWithValue("@id", cmbnam.Text)
        dr2 = c4.ExecuteReader
        Try

            While dr2.Read


                If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(0)) = True And CheckGreaterMonth(dr2.GetValue(0), Datto.Text) = True Then
                    Ch = False
                    For i = 0 To datecounter.Count - 1
                        If dr2.GetString(0) = datecounter(i) Then
                            Ch = True
                            Exit For
                        End If
                    Next
                    If Ch = False Then
                        datecounter.Add(dr2.GetString(0))
                    End If
                End If
            End While
            dr2.Close()
        Catch ex As Exception
            dr2.Close()

        End Try

        ' This is a bubble sort: after pass i, the last i entries are in place, and neighbours are
        ' swapped whenever CheckGreaterMonth(earlier, later) is not True. mbal is a plain sum, so
        ' the order changes only the sequence in which dates are processed, not the result.
        For i = 1 To datecounter.Count - 1

            For j = 1 To datecounter.Count - i
                If CheckGreaterMonth(datecounter(j - 1), datecounter(j)) = True Then

                Else
                    stNarrent2 = datecounter(j)
                    datecounter(j) = datecounter(j - 1)
                    datecounter(j - 1) = stNarrent2
                End If
            Next
        Next


        flag = False
        tcount = 0
        ' For each date, the accumulators are reset, purchase rows for that date add to mbal, and
        ' then that date's payments are subtracted.
        For i = 0 To datecounter.Count - 1

            flag = False

            stpurtype = 0.0

            p1 = New MySqlCommand

            count = 0

            dbpiqty = 0.0
            dbpiarea = 0.0
            dbpicr = 0.0
            dbpibal = 0.0
            dbpitot = 0.0
            sino = 0
            dbpirate = 0.0
            dbpirec = 0.0
            dbpinet = 0.0
            dbpidr = 0.0
            cnt = 0
            count = 0

            ' Rows are matched by the exact date string and the supplier, and each row is checked
            ' again against Datfrom and Datto using column 1.
            strsql = "select * from purchase where dat=@dat and sid= @sid"
            c4 = New MySqlCommand(strsql, con)
            c4.Parameters.AddWithValue("@dat", datecounter(i))
            c4.Parameters.AddWithValue("@sid", cmbnam.Text)
            dr2 = c4.ExecuteReader
            Try
                While dr2.Read

                    'checking date range with purchase date
                    If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(1)) = True And CheckGreaterMonth(dr2.GetValue(1), Datto.Text) = True Then
                        cnt = 0

                        flag = False
                        'purchase calculation
                        cAREA = 0
                        ' calculateArea sets cAREA from the size text in column 7. Errors are
                        ' swallowed, which leaves cAREA at 0, so the row adds no purchase value.
                        Try

                            ' Column 10 is a unit code. For any other code, calculateArea is not
                            ' called and cAREA stays 0, as when the size cannot be worked out.
                            If dr2.GetString(10) = "M" Then
                                calculateArea(dr2.GetString(7), "Meter")
                            ElseIf dr2.GetString(10) = "F" Then
                                calculateArea(dr2.GetString(7), "Feet")
                            ElseIf dr2.GetString(10) = "Y" Then
                                calculateArea(dr2.GetString(7), "Yard")
                            ElseIf dr2.GetString(10) = "I" Then
                                calculateArea(dr2.GetString(7), "Inch")
                            ElseIf dr2.GetString(10) = "P" Then
                                calculateArea(dr2.GetString(7), "Piece")
                            End If


                        Catch ex As Exception

                        End Try


                        'var assig

                        cnt = "1"
                        ' A failure while reading these text columns is swallowed, so the rate and
                        ' value steps below still run.
                        stMoveno = ""
                        stdrsid = ""
                        stdrcolor = ""
                        stpursid = ""
                        flatAmt = 0.0
                        Try

                            stMoveno = dr2.GetString(5)
                            stdrsid = dr2.GetString(6)
                            stdrcolor = dr2.GetString(8)
                            stpursid = dr2.GetString(2)
                        Catch ex As Exception

                        End Try
                        ' If column 9 cannot be read, the rate becomes 0. flatAmt is 0 in both
                        ' paths, so dbpirec below is always 0.
                        Try
                            dbpirate = dr2.GetString(9)
                            flatAmt = "0"
                        Catch ex As Exception
                            dbpirate = "0"
                            flatAmt = "0"
                        End Try

                        Try
                            stpurtype = dr2.GetString(11)
                            ' For example, cAREA 10 and rate 50 with cnt 1 give 500.00. Format
                            ' rounds to two decimals, and the text is converted back to Decimal.
                            dbpidr = Format(cAREA * dbpirate * cnt, "0.00")
                            dbpirec = Format(cAREA * flatAmt * cnt, "0.00")
                            dbpirate = "0"
                            flatAmt = "0"

                        Catch ex As Exception

                        End Try

                        'to fine the payment present in the purchase date

                        dbpiamt = 0.0
                        dbpidrrow = 0.0
                        ' con3 is used because dr2 is still open on con.
                        con3.Open()
                        ' The day's payment total; the slip block below subtracts the payments.
                        sql2 = "select amount from payments where dat=@dat  and processof='Purchase Carpet'and id= @id"

                        cc = New MySqlCommand(sql2, con3)
                        cc.Parameters.AddWithValue("@dat", datecounter(i))
                        cc.Parameters.AddWithValue("@id", cmbnam.Text)
                        mm = cc.ExecuteReader

                        'calculation for balance from purchase tot payament

                        'calculating the payment
                        Try
                            While mm.Read
                                dbpiamt = dbpiamt + mm.GetValue(0)

                            End While

                        Catch ex As Exception
                        Finally
                            mm.Close()
                            con3.Close()
                        End Try
                        ' The net for this row is the value minus column 11, plus dbpirec. For
                        ' example, 500 - 50 + 0 = 450.
                        dbpidrrow = dbpidr - stpurtype + dbpirec
                        ' mbal grows by each row's net value. Payments for the date are subtracted
                        ' only after all its purchase rows.
                        mbal = mbal + dbpidrrow

                        dbpiflat = dbpirec
                        mm.Close()
                        con3.Close()

                    End If

                End While
                dr2.Close()
            Catch ex As Exception
                ' On any failure in the row loop, con3 is closed through TORVAVIK.components and
                ' the remaining rows for this date are skipped.
                TORVAVIK.components.con3.Close()
                dr2.Close()
            End Try
            'to calculate the total balance  minus total purchase from total payment only slipnumber
            If flag = False Then
                ' flag is only ever set to False in this method, so this block runs for every
                ' date. con2 keeps the slip reader open while con4 runs the per-slip amount query.
                con2.Open()
                s1 = "select distinct(slipno) from payments where dat=@dat and processof='Purchase Carpet'and id= @id"
                c4 = New MySqlCommand(s1, con2)
                c4.Parameters.AddWithValue("@dat", datecounter(i))
                c4.Parameters.AddWithValue("@id", cmbnam.Text)
                drr3 = c4.ExecuteReader

                ' Each slip's amounts are summed into rowamount and subtracted from mbal, so
                ' across all slips the date's payment total is removed. For example, slips of 200
                ' and 100 take 300 off.
                While drr3.Read
                    rowamount = 0
                    'to calculate the toal balance  minus total purchase from total payment

                    con4.Open()
                    sql2 = "select amount from payments where dat=@dat and processof='Purchase Carpet'and id= @id and slipno = @slipno"

                    cc = New MySqlCommand(sql2, con4)
                    cc.Parameters.AddWithValue("@dat", datecounter(i))
                    cc.Parameters.AddWithValue("@id", cmbnam.Text)
                    cc.Parameters.AddWithValue("@slipno", drr3.GetString(0))
                    mm = cc.ExecuteReader
                    Try
                        While mm.Read
                            rowamount = rowamount + mm.GetValue(0)
                        End While
                        mm.Close()
                    Catch ex As Exception
                        mm.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    mbal = mbal - rowamount

                End While
                drr3.Close()
                con2.Close()
            End If
        Next
        ' A positive balance shows Cr; zero or negative shows Dr. For example, an opening of 1000,
        ' one purchase net of 450 and payments of 300 give 1150, shown as Cr.
        If mbal > 0.0 Then
            lbldr_cr.Text = "Cr"
        Else
            lbldr_cr.Text = "Dr"
        End If
        ' mbal is turned into text by implicit conversion, with no fixed decimal format.
        lblamt.Text = mbal
    End Sub
End Class
