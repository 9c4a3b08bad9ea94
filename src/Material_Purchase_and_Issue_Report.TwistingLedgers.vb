' Builds two material ledgers in ListView1 for the item and sub-item chosen in cmbitem and
' cmbsubitem, reading the issuedmaterial, dyngrec and creditmaterial tables. twis_date gathers
' every qualifying date from the three tables and orders them with CheckGreaterMonth. It then
' walks each date, emitting one row per challan with a signed running balance, and ends with a
' totals row. twissting_receive clears the list and fills two titled sections, issued rows and
' receive rows, each with its own cumulative sum, followed by total and balance rows. Both
' functions expect con to be open and con1 closed, because each outer reader on con stays open
' while con1 is opened and closed for every inner query.
Imports MySql.Data.MySqlClient
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends rows to ListView1 without clearing it, so the caller decides whether earlier rows
    ''' stay. The balance restarts at zero on each call and accumulates over all dates from
    ''' 01/04/2011, but rows appear only for dates between Datfrom and Datto, so the first visible
    ''' balance already carries the earlier movements.
    ''' </summary>
    Function twis_date()

        Dim twisdate As List(Of String)
        Dim boolcheck As Boolean
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim sql As String
        Dim sqlstring As String

        ' opebal is the summed quantity of one challan on one date; ttlopebal is the signed
        ' running balance carried across all dates and all three tables.
        Dim opebal As Decimal
        Dim ttlopebal As Decimal

        Dim mmonth As Decimal
        Dim tmrissmater As Decimal
        ' tmrissmater and tmrreqmater only grow for rows that are actually displayed, so movements
        ' before Datfrom affect ttlopebal but not these sums.
        Dim tmrretrmater As Decimal
        Dim tmrreqmater As Decimal
        Dim ttlissuedmat As Decimal
        Dim ttldyngrec As Decimal

        ttlopebal = 0
        tmrissmater = 0
        tmrretrmater = 0
        tmrreqmater = 0

        mmonth = 0

        Dim checkmonth As String

        checkmonth = ""

        Dim dycochallan As String
        Dim recchno As String
        Dim chaldat As String
        Dim dycorecdat As String

        dycochallan = ""
        recchno = ""
        chaldat = ""
        dycorecdat = ""

        boolcheck = False

        ''Code for selecting dates from the dyeing receive, issued material and credit material tables

        twisdate = New List(Of String)

        ' An empty sub-item selects the item-wide query; @sub is still bound below, but this SQL
        ' has no placeholder for it, so the value is ignored.
        If cmbsubitem.Text = "" Then
            sql = ("select distinct(dat) from dyngrec where item=@item order by dat")
        Else
            sql = ("select distinct(dat) from dyngrec where item=@item and loss=@sub order by dat")
        End If
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@item", cmbitem.Text)
        cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = cmd.ExecuteReader
        While dr.Read = True

            checkmonth = dr.GetString(0)

            ' A date is kept only when both CheckGreaterMonth calls return True, bounding it by
            ' the fixed 01/04/2011 start and by Datto.
            If CheckGreaterMonth("01/04/2011", checkmonth) = True And CheckGreaterMonth(checkmonth, Datto.Text) = True Then

                ' No duplicate check is needed here because the list starts empty and the query
                ' returns distinct dates.
                twisdate.Add(dr.GetString(0))

            End If

        End While
        dr.Close()

        If cmbsubitem.Text = "" Then
            sql = ("select distinct(dat) from issuedmaterial where material=@item order by dat")
        Else
            sql = ("select distinct(dat) from issuedmaterial where material=@item and submaterial=@sub order by dat")
        End If
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@item", cmbitem.Text)
        cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = cmd.ExecuteReader
        Dim newdat As Boolean
        Dim newiter As Integer
        While dr.Read = True

            newdat = False

            checkmonth = dr.GetString(0)

            If CheckGreaterMonth("01/04/2011", checkmonth) = True And CheckGreaterMonth(checkmonth, Datto.Text) = True Then

                ' Scans the collected dates: a match sets newdat False and exits, and any mismatch
                ' sets it True. With list {"05/04/2011"} and checkmonth "05/04/2011", newdat ends
                ' False and nothing is added; with "06/04/2011" it ends True.
                For newiter = 0 To twisdate.Count - 1
                    If twisdate(newiter) = checkmonth Then
                        newdat = False
                        Exit For
                    Else
                        newdat = True
                    End If
                Next

                ' With an empty list the For loop never runs and newdat stays False, so the Count
                ' = 0 test is what lets the first date in.
                If newdat = True Or twisdate.Count = 0 Then
                    twisdate.Add(dr.GetString(0))
                End If

            End If
        End While
        dr.Close()

        ' Return dates from creditmaterial are merged with the same exact-string duplicate test,
        ' so one date written in two different formats counts as two entries.
        If cmbsubitem.Text = "" Then
            sql = ("select distinct(dat) from creditmaterial where material=@item  order by dat")
        Else
            sql = ("select distinct(dat) from creditmaterial where material=@item  and submaterial=@sub order by dat")
        End If
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@item", cmbitem.Text)
        cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = cmd.ExecuteReader
        Dim newdat1 As Boolean
        Dim newiter1 As Integer
        While dr.Read = True

            newdat1 = False

            checkmonth = dr.GetString(0)

            If CheckGreaterMonth("01/04/2011", checkmonth) = True And CheckGreaterMonth(checkmonth, Datto.Text) = True Then

                For newiter1 = 0 To twisdate.Count - 1
                    If twisdate(newiter1) = checkmonth Then
                        newdat1 = False
                        Exit For
                    Else
                        newdat1 = True
                    End If
                Next

                If newdat1 = True Or twisdate.Count = 0 Then
                    twisdate.Add(dr.GetString(0))
                End If

            End If
        End While
        dr.Close()

        ''Bubble sorting

        Dim counter As Integer
        Dim bubble_container As String

        ' Bubble sort: pass i compares positions 0 to Count-i and swaps neighbours when
        ' CheckGreaterMonth(earlier, later) returns False. After Count-1 passes every adjacent
        ' pair is in the order that call accepts; three dates need two passes, of two comparisons
        ' and then one.
        For i = 1 To twisdate.Count - 1 Step 1
            For j = 1 To twisdate.Count - i Step 1

                If CheckGreaterMonth(twisdate(j - 1), twisdate(j)) = False Then
                    bubble_container = twisdate(j)
                    twisdate(j) = twisdate(j - 1)
                    twisdate(j - 1) = bubble_container
                End If

            Next
        Next

        ''Code for showing datewise data in the listview
        ttlopebal = 0

        ' Within each date the order is issues, then dyeing receives, then credit returns, so a
        ' day's issues reduce the balance before that day's receipts are added.
        For counter = 0 To twisdate.Count - 1
            ' Each section has its own Try, so a failure closes dr and moves on to the next table
            ' for the same date.
            Try
                If cmbsubitem.Text = "" Then
                    sqlstring = "select distinct(challan) from issuedmaterial where material=@item" & _
                    " and dat=@dat order by challan"
                Else
                    sqlstring = "select distinct(challan) from issuedmaterial where material=@item" & _
                    " and submaterial=@sub and dat=@dat order by challan"
                End If

                cmd = New MySqlCommand(sqlstring, con)
                cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                cmd.Parameters.AddWithValue("@dat", twisdate(counter))
                dr = cmd.ExecuteReader
                While dr.Read = True
                    opebal = 0
                    Try

                        ' Inner queries go through con1 because dr still holds an open reader on
                        ' con, and a MySQL connection serves one open reader at a time.
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            sql = "select * from issuedmaterial where material=@item" & _
                            " and dat=@dat and challan=@challan"
                        Else
                            sql = "select * from issuedmaterial where material=@item" & _
                            " and submaterial=@sub and dat=@dat and challan=@challan"
                        End If

                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                        cmd1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                        cmd1.Parameters.AddWithValue("@dat", twisdate(counter))
                        cmd1.Parameters.AddWithValue("@challan", dr.GetString(0))
                        dr1 = cmd1.ExecuteReader
                        While dr1.Read = True

                            ' Column 7 arrives as a string and is converted implicitly to Decimal;
                            ' for example, rows of 2.5 and 1.5 give opebal 4. A non-numeric value
                            ' throws, and the Catch skips this challan.
                            opebal = opebal + (dr1.GetString(7))

                        End While

                        dycorecdat = dr1.GetString(4)

                        ' Issued quantities are subtracted. Starting from 0, an issue of 10 leaves
                        ' ttlopebal at -10.
                        ttlopebal = ttlopebal - opebal

                        ' The balance above is updated whatever the date, but a row is added only
                        ' inside the Datfrom..Datto window.
                        If CheckGreaterMonth(Datfrom.Text, dycorecdat) = True And CheckGreaterMonth(dycorecdat, Datto.Text) = True Then

                            ListView1.Items.Add(dr1.GetString(4))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr1.GetString(3))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr1.GetString(0))
                            ' On issue rows the fourth column is 0 and the amount goes in the
                            ' fifth; receive rows below swap these.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(0)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(opebal)
                            ' The balance is formatted to three decimals here, while the receive
                            ' and return rows add the raw Decimal.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(ttlopebal, "0.000"))

                            tmrreqmater = tmrreqmater + opebal
                            opebal = 0
                        End If
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try

            Try
                If cmbsubitem.Text = "" Then
                    sqlstring = "select distinct(chno) from dyngrec where item=@item" & _
                    " and dat=@dat order by chno"
                Else
                    sqlstring = "select distinct(chno) from dyngrec where item=@item" & _
                    " and loss=@sub and dat=@dat order by chno"
                End If

                cmd = New MySqlCommand(sqlstring, con)
                cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                cmd.Parameters.AddWithValue("@dat", twisdate(counter))
                dr = cmd.ExecuteReader
                While dr.Read = True
                    opebal = 0
                    Try

                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            sql = "select *  from dyngrec where item=@item" & _
                            " and dat=@dat and chno=@chno"
                        Else
                            sql = "select * from dyngrec where item=@item" & _
                            " and loss=@sub and dat=@dat and chno=@chno"
                        End If

                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                        cmd1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                        cmd1.Parameters.AddWithValue("@dat", twisdate(counter))
                        cmd1.Parameters.AddWithValue("@chno", dr.GetString(0))
                        dr1 = cmd1.ExecuteReader
                        While dr1.Read = True

                            ' dyngrec keeps its quantity in column 8, the date in column 2 and the
                            ' challan number in column 0.
                            opebal = opebal + (dr1.GetString(8))

                        End While

                        dycorecdat = dr1.GetString(2)

                        ' Receipts add to the balance. Continuing the example, -10 plus a receipt
                        ' of 4 gives -6.
                        ttlopebal = ttlopebal + opebal

                        If CheckGreaterMonth(Datfrom.Text, dycorecdat) = True And CheckGreaterMonth(dycorecdat, Datto.Text) = True Then

                            ListView1.Items.Add(dr1.GetString(2))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr1.GetString(3))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr1.GetString(0))
                            ' The receipt amount goes in the fourth column, the one summed into
                            ' ttlissuedmat further down.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(opebal)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(0)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(ttlopebal)

                            tmrissmater = tmrissmater + opebal
                            opebal = 0
                        End If
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try

            Try
                If cmbsubitem.Text = "" Then
                    sqlstring = "select distinct(challan) from creditmaterial where material=@item" & _
                    "  and dat=@dat order by challan "
                Else
                    sqlstring = "select distinct(challan) from creditmaterial where material=@item" & _
                    "  and submaterial=@sub and dat=@dat order by challan "
                End If

                cmd = New MySqlCommand(sqlstring, con)
                cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                cmd.Parameters.AddWithValue("@dat", twisdate(counter))
                dr = cmd.ExecuteReader
                While dr.Read = True
                    opebal = 0
                    Try

                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            sql = "select * from creditmaterial where material=@item" & _
                            "  and dat=@dat and challan=@challan order by challan "
                        Else
                            sql = "select * from creditmaterial where material=@item" & _
                            "  and submaterial=@sub and dat=@dat and challan=@challan order by challan "
                        End If

                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                        cmd1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                        cmd1.Parameters.AddWithValue("@dat", twisdate(counter))
                        cmd1.Parameters.AddWithValue("@challan", dr.GetString(0))
                        dr1 = cmd1.ExecuteReader
                        While dr1.Read = True

                            ' creditmaterial holds its quantity in column 5.
                            opebal = opebal + (dr1.GetString(5))

                        End While

                        dycorecdat = dr1.GetString(2)

                        ' Credit returns raise the balance the same way dyeing receipts do.
                        ttlopebal = ttlopebal + opebal

                        If CheckGreaterMonth(Datfrom.Text, dycorecdat) = True And CheckGreaterMonth(dycorecdat, Datto.Text) = True Then

                            ListView1.Items.Add(dr1.GetString(2))
                            ' The "   Return" suffix is the only thing that distinguishes a return
                            ' row from a dyeing receipt in the list.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr1.GetString(1) & "   Return")
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr1.GetString(0))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(opebal)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(0)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(ttlopebal)

                            ' Returns are counted together with receipts in tmrissmater.
                            tmrissmater = tmrissmater + opebal
                            opebal = 0
                        End If
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try

        Next

        Dim row As Integer
        Dim counter1 As Integer
        row = ListView1.Items.Count - 1
        mmonth = 0

        ttlissuedmat = 0
        ttldyngrec = 0

        ' Totals cover every row currently in ListView1, including any present before this call.
        ' Cells that CDec cannot convert are skipped by the empty Catch blocks and add nothing.
        For counter1 = 0 To row

            Try
                ' Sub-item 3 is the receipt and return column and sub-item 4 the issue column;
                ' each sum is written back under the same column in the total row.
                ttlissuedmat = ttlissuedmat + CDec(ListView1.Items(counter1).SubItems(3).Text)
            Catch ex As Exception

            End Try

            Try
                ttldyngrec = ttldyngrec + CDec(ListView1.Items(counter1).SubItems(4).Text)
            Catch ex As Exception

            End Try
        Next

        For newcounter1 As Integer = 0 To ListView1.Items.Count - 1
        Next
        ' The total row is dated with Datto and shows the final ttlopebal as the closing balance.
        ListView1.Items.Add(Datto.Text)
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("Total")
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("")
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(ttlissuedmat)
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(ttldyngrec)
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(ttlopebal, "0.000"))
        ListView1.Items(ListView1.Items.Count - 1).BackColor = Color.LightGreen


    End Function

    ''' <summary>
    ''' Rebuilds ListView1 from scratch. Unlike twis_date, it always filters by sub-item, applies no
    ''' Datfrom bound and does not sort dates, so rows follow the order the database returns them
    ''' in.
    ''' </summary>
    Function twissting_receive()

        Dim cmd As New MySqlCommand
        Dim dr1 As MySqlDataReader
        Dim cmd2 As MySqlDataReader
        Dim dateof, sql, checkmonth As String
        Dim counter As Integer
        ' counter mirrors the index of the next row in ListView1. Every Items.Add, headers
        ' included, must be followed by an increment, or SubItems would attach to the wrong row.
        counter = 0

        Dim dyengrec, dyengrecsub As Decimal

        dyengrec = 0
        dyengrecsub = 0

        checkmonth = ""
        Dim newcmd As New MySqlCommand

        ListView1.Items.Clear()

        ListView1.Items.Add("Weaver Issued Materials")
        ListView1.Items(counter).BackColor = Color.LightSteelBlue
        counter = counter + 1

        Dim origsql As String
        origsql = "select distinct(dat) from issuedmaterial where material=@item" & _
            " and submaterial=@sub"
        newcmd = New MySqlCommand(origsql, con)
        newcmd.Parameters.AddWithValue("@item", cmbitem.Text)
        newcmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr1 = newcmd.ExecuteReader
        While dr1.Read = True

            dateof = dr1.GetString(0)

            checkmonth = dateof

            ' The date window matches twis_date: CheckGreaterMonth against 01/04/2011 and against
            ' Datto.
            If CheckGreaterMonth("01/04/2011", checkmonth) = True And CheckGreaterMonth(checkmonth, Datto.Text) = True Then
                Try
                    ' con1 carries the per-date query while dr1 keeps con busy.
                    con1.Open()
                    sql = "select * from issuedmaterial where material=@item" & _
                            " and submaterial=@sub and dat=@dat"
                    cmd = New MySqlCommand(sql, con1)
                    cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                    cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                    cmd.Parameters.AddWithValue("@dat", dr1.GetString(0))
                    cmd2 = cmd.ExecuteReader
                    While cmd2.Read = True

                        ' dyengrec is cumulative across all dates, so issues of 10 and then 5 show
                        ' running values of 10 and 15 in the last column.
                        dyengrec = dyengrec + cmd2.GetString(7)
                        ListView1.Items.Add(cmd2.GetString(4))           'date
                        ListView1.Items(counter).SubItems.Add(cmd2.GetString(3))
                        ListView1.Items(counter).SubItems.Add(cmd2.GetString(0))     'challan no
                        ' A "-" fills the receive column on issue rows, and an issue amount goes
                        ' in the next column.
                        ListView1.Items(counter).SubItems.Add("-")      'RECV
                        ListView1.Items(counter).SubItems.Add(cmd2.GetString(7))   'ISSUE()
                        ListView1.Items(counter).SubItems.Add(dyengrec)
                        counter = counter + 1

                    End While
                    cmd2.Close()
                    con1.Close()
                Catch ex As Exception
                    ' On failure the rows already added for this date remain, and counter still
                    ' matches them.
                    cmd2.Close()
                    con1.Close()
                End Try

            End If

        End While
        dr1.Close()

        ListView1.Items.Add("Twisting Receive Material")
        ListView1.Items(counter).BackColor = Color.LightSteelBlue
        counter = counter + 1

        Dim newsql As String

        newsql = "select distinct(dat) from dyngrec where item=@item" & _
            " and loss=@sub"
        newcmd = New MySqlCommand(newsql, con)
        newcmd.Parameters.AddWithValue("@item", cmbitem.Text)
        newcmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr1 = newcmd.ExecuteReader
        While dr1.Read = True

            dateof = dr1.GetString(0)

            checkmonth = dateof

            If CheckGreaterMonth("01/04/2011", checkmonth) = True And CheckGreaterMonth(checkmonth, Datto.Text) = True Then
                Try
                    con1.Open()

                    sql = "select * from dyngrec where item=@item" & _
                            " and loss=@sub and dat=@dat"

                    cmd = New MySqlCommand(sql, con1)
                    cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                    cmd.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                    cmd.Parameters.AddWithValue("@dat", dr1.GetString(0))
                    cmd2 = cmd.ExecuteReader
                    While cmd2.Read = True

                        ' dyengrecsub sums column 8 of dyngrec, separately from the issue total.
                        dyengrecsub = dyengrecsub + cmd2.GetString(8)

                        ListView1.Items.Add(cmd2.GetString(2))             'date
                        ListView1.Items(counter).SubItems.Add(cmd2.GetString(3))
                        ListView1.Items(counter).SubItems.Add(cmd2.GetString(0))       'challan
                        ListView1.Items(counter).SubItems.Add(cmd2.GetString(8))     'RECV
                        ListView1.Items(counter).SubItems.Add("-")      'ISSUE()
                        ListView1.Items(counter).SubItems.Add(dyengrecsub)
                        counter = counter + 1

                    End While
                    cmd2.Close()
                    con1.Close()
                Catch ex As Exception
                    cmd2.Close()
                    con1.Close()
                End Try
            End If

        End While

        dr1.Close()

        ' The summary rows put their figure in the first sub-item, the second column, and pad the
        ' remaining columns with empty strings.
        ListView1.Items.Add("Total Issued Material")
        ListView1.Items(counter).BackColor = Color.LightGreen

        ListView1.Items(counter).SubItems.Add(dyengrec)
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")

        counter = counter + 1


        ListView1.Items.Add("Total Dyeing Receive")
        ListView1.Items(counter).BackColor = Color.LightSteelBlue

        ListView1.Items(counter).SubItems.Add(dyengrecsub)
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        counter = counter + 1


        ListView1.Items.Add("Balance")
        ListView1.Items(counter).BackColor = Color.LightGreen

        ' Balance is receipts minus issues to two decimals; 25 received and 40 issued give -15.00.
        ListView1.Items(counter).SubItems.Add(Format(dyengrecsub - dyengrec, "0.00"))
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
        ListView1.Items(counter).SubItems.Add("")
    End Function


End Class
