' Builds a report in ListView3 of finishing records of the type chosen in cmbfntyp, limited to
' issue dates between the two date pickers. The type name is looked up in finishingtype to get a
' table name. That table's distinct issue dates are filtered and ordered with CheckGreaterMonth,
' and then each date's records are read on con. For each record, a second connection, con1, looks
' up the bale in rawstock or finishedstock. Each record adds one row with stock details, weight or
' area, rate and amount, and running totals feed a highlighted summary row at the end. The counter
' trec and the value cAREA are not declared in this method.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Report grid. Every record row and the final summary row must keep the same column order so
    ''' the totals line up.
    ''' </summary>
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Upper bound of the issue-date range; its Text is passed to CheckGreaterMonth as the later
    ''' date.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Lower bound of the issue-date range; its Text is passed to CheckGreaterMonth as the earlier
    ''' date.
    ''' </summary>
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Rebuilds ListView3 from scratch and returns nothing, so its only effect is on the grid and
    ''' the counters it updates. The row index rslt stays in step with ListView3.Items only because
    ''' the list is cleared first and each record adds exactly one item.
    ''' </summary>
    Public Function lod_by_type()
        ListView3.Items.Clear()
        ' Sum of the rounded amounts shown for counted records; it goes into the amount column of
        ' the summary row.
        Dim totwt As Decimal = 0.0
        ' Sum of the weights or areas shown; it goes into the weight or area column of the summary
        ' row.
        Dim weigdecimal As Decimal = 0.0
        Dim total_amount As Decimal
        Dim arrlist As New List(Of String)
        Dim cmd1 As New MySqlCommand
        Dim cmd As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim rd As MySqlDataReader
        Dim found As Boolean = False
        ' rslt is reused: first as the bubble sort's pass counter, then as the ListView row index.
        Dim rslt, rlst2 As Integer
        Dim rd1 As MySqlDataReader
        Dim issdt As String
        Dim strs As String = ""
        Dim cmd12 As New MySqlCommand
        Dim ctr As Integer = 0
        Dim temp As String
        Dim tot_isu As Integer = 0

        ' If several rows match, the last one read sets strs. If none match, strs stays as
        ' initialised.
        Dim sql As String = "select tablename from finishingtype where finishingname=@finishingname"
        cmd3 = New MySqlCommand(sql, con)
        cmd3.Parameters.AddWithValue("@finishingname", cmbfntyp.Text)
        rd = cmd3.ExecuteReader
        While rd.Read()
            strs = "finishing" & rd.GetString(0)
        End While
        rd.Close()

        ' The table name is concatenated into the SQL because parameters cannot stand for
        ' identifiers; within this method strs comes only from the finishingtype lookup.
        issdt = "select distinct(issuedat) from " & strs & " order by issuedat"
        cmd = New MySqlCommand(issdt, con)
        rd1 = cmd.ExecuteReader
        While rd1.Read()
            ' VB's And evaluates both calls. A date is kept only when CheckGreaterMonth is true
            ' for both (Datfrom, date) and (date, Datto).
            If CheckGreaterMonth(Datfrom.Text, rd1.GetValue(0)) And CheckGreaterMonth(rd1.GetValue(0), Datto.Text) Then
                arrlist.Add(rd1.GetString(0))
            End If
        End While
        rd1.Close()

        'bubble sort algorithm to sort the dates

        For rslt = 1 To arrlist.Count - 1
            ' Each pass swaps adjacent dates whenever CheckGreaterMonth(previous, current) is
            ' false, so after pass k the last k entries are settled and the bound Count - rslt
            ' skips them. For example, with three dates, pass 1 compares pairs (0,1) and (1,2),
            ' and pass 2 compares only (0,1). With zero or one date, no comparison runs.
            For rlst2 = 1 To arrlist.Count - rslt
                If CheckGreaterMonth(arrlist(rlst2 - 1), arrlist(rlst2)) = False Then
                    temp = arrlist(rlst2)
                    arrlist(rlst2) = arrlist(rlst2 - 1)
                    arrlist(rlst2 - 1) = temp
                End If
            Next
        Next

        ' Each sorted date is queried separately, so rows appear grouped by date in the sorted
        ' order.
        rslt = 0 : rlst2 = 0
        For rlst2 = 0 To arrlist.Count - 1
            total_amount = 0.0
            found = False
            Dim sq As String = "select * from " & strs & " where issuedat=@issuedat "
            cmd = New MySqlCommand(sq, con)
            cmd.Parameters.AddWithValue("@issuedat", arrlist(rlst2))
            ' rd1 stays open for the whole inner loop. The bale lookups therefore run on con1,
            ' because a MySqlConnection allows only one open reader at a time.
            rd1 = cmd.ExecuteReader
            While rd1.Read()
                Dim baleno As String = ""
                ' Column 6 becomes the item text and column 2, the bale number, becomes the first
                ' subitem.
                ListView3.Items.Add(rd1.GetString(6))
                ListView3.Items(rslt).SubItems.Add(rd1.GetString(2))
                baleno = rd1.GetString(2)
                ' con1 is closed, ignoring the error if it is already closed, and then reopened,
                ' so each record starts its lookups on a freshly opened connection.
                Try
                    con1.Close()
                Catch ex As Exception

                End Try
                con1.Open()

                'condition to check whether the baleno is in rawstock table or finishedstock table

                Dim sq1 As String = "select * from rawstock where baleno=@baleno"
                cmd1 = New MySqlCommand(sq1, con1)
                cmd1.Parameters.AddWithValue("@baleno", baleno)
                Dim rd2 As MySqlDataReader = cmd1.ExecuteReader()
                ' The bale is looked up in rawstock first; if no row is found, the same number is
                ' tried in finishedstock.
                If rd2.Read() Then
                    found = True
                End If

                If found = False Then
                    rd2.Close()
                    sq1 = "select * from finishedstock where baleno=@baleno"
                    cmd = New MySqlCommand(sq1, con1)
                    cmd.Parameters.AddWithValue("@baleno", baleno)
                    rd2 = cmd.ExecuteReader()
                    ' rd2 is left on the finishedstock result whether or not a row was found; the
                    ' stock block below handles the no-row case.
                    rd2.Read()
                    found = False
                End If
                ' found persists across records of one date, so it is cleared here to give the
                ' next record a fresh rawstock check.
                found = False

                'code to fetch stock details

                Try
                    ' If neither table has the bale, GetString on a reader with no current row
                    ' throws, and the Catch fills the three stock columns with "-". Both paths
                    ' close rd2 and con1.
                    ListView3.Items(rslt).SubItems.Add(rd2.GetString(2))
                    ListView3.Items(rslt).SubItems.Add(rd2.GetString(3))
                    ListView3.Items(rslt).SubItems.Add(rd2.GetString(5))
                    rd2.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(rslt).SubItems.Add("-")
                    ListView3.Items(rslt).SubItems.Add("-")
                    ListView3.Items(rslt).SubItems.Add("-")
                    rd2.Close()
                    con1.Close()
                End Try

                'calculates area

                Dim nCells As Integer = ListView3.Items(rslt).SubItems.Count
                ' nCells lets the Catch pad the row to exactly two new cells wherever the failure
                ' happened. For example, with 5 cells, a failure before any Add adds "" and "-",
                ' while a failure after the first Add adds only "-".
                Try
                    ' For the six named types, columns 10 and 11 are shown, and column 11 is added
                    ' to weigdecimal through implicit conversion from String to Decimal. A
                    ' non-numeric value throws into the Catch.
                    If cmbfntyp.Text = "BINDING" Then
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(11))
                        weigdecimal = weigdecimal + rd1.GetString(11)
                    ElseIf cmbfntyp.Text = "KHATTI" Then
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(11))
                        weigdecimal = weigdecimal + rd1.GetString(11)
                    ElseIf cmbfntyp.Text = "CHARA" Then
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(11))
                        weigdecimal = weigdecimal + rd1.GetString(11)
                    ElseIf cmbfntyp.Text = "CHUNAN" Then
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(11))
                        weigdecimal = weigdecimal + rd1.GetString(11)
                    ElseIf cmbfntyp.Text = "THOKAI" Then
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(11))
                        weigdecimal = weigdecimal + rd1.GetString(11)
                    ElseIf cmbfntyp.Text = "REPAIR" Then
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(11))
                        weigdecimal = weigdecimal + rd1.GetString(11)

                    Else

                        ' Other types show column 10 and an area from calculateArea, whose result
                        ' is read back from cAREA. Column 4, trimmed, picks the unit: "M" gives
                        ' Meter, "F" gives Feet, and anything else gives Yard.
                        ListView3.Items(rslt).SubItems.Add(rd1.GetString(10))
                        Dim unt As String = ""
                        unt = rd1.GetString(4)
                        unt = Trim(unt)
                        If unt = "M" Then
                            calculateArea(rd1.GetString(10), "Meter")
                            ListView3.Items(rslt).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf unt = "F" Then
                            calculateArea(rd1.GetString(10), "Feet")
                            ListView3.Items(rslt).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(rd1.GetString(10), "Yard")
                            ListView3.Items(rslt).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                        ' The area is added in its two-decimal formatted form, so the summary
                        ' total equals the sum of the displayed values.
                        weigdecimal = weigdecimal + Format(cAREA, "0.00")
                    End If
                Catch ex As Exception
                    If ListView3.Items(rslt).SubItems.Count < nCells + 1 Then ListView3.Items(rslt).SubItems.Add("")
                    If ListView3.Items(rslt).SubItems.Count < nCells + 2 Then ListView3.Items(rslt).SubItems.Add("-")
                End Try

                ListView3.Items(rslt).SubItems.Add(rd1.GetValue(14).ToString()) 'units
                ListView3.Items(rslt).SubItems.Add(rd1.GetValue(12).ToString()) 'rate
                ListView3.Items(rslt).SubItems.Add(rd1.GetValue(15).ToString()) 'Processing Type

                ' The amount is column 11 times the rate in column 12 for the named types, and
                ' cAREA times the rate otherwise; for example, 2.5 and 40 give 100.00. When column
                ' 3 equals 1, the row shows 0, adds nothing to totwt and is not counted in trec.
                ' Otherwise the formatted amount is shown, trec rises by one and the rounded
                ' amount joins totwt.
                If cmbfntyp.Text = "BINDING" Then

                    'calculates total_amount according to area or weight whichever is available in the table

                    Try
                        total_amount = rd1.GetString(11) * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            ' trec is not declared or reset in this method, so the Rec and Bal
                            ' figures count from whatever value it holds on entry.
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        ' A failing row adds nothing to the running amount total.
                        totwt = totwt + 0
                    End Try
                ElseIf cmbfntyp.Text = "KHATTI" Then
                    Try
                        total_amount = rd1.GetString(11) * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        totwt = totwt + 0
                    End Try
                ElseIf cmbfntyp.Text = "CHARA" Then
                    Try
                        total_amount = rd1.GetString(11) * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        totwt = totwt + 0
                    End Try
                ElseIf cmbfntyp.Text = "CHUNAN" Then
                    Try
                        total_amount = rd1.GetString(11) * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        totwt = totwt + 0
                    End Try
                ElseIf cmbfntyp.Text = "THOKAI" Then
                    Try
                        total_amount = rd1.GetString(11) * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        totwt = totwt + 0
                    End Try
                ElseIf cmbfntyp.Text = "REPAIR" Then
                    Try
                        total_amount = rd1.GetString(11) * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        totwt = totwt + 0
                    End Try

                Else
                    Try
                        total_amount = cAREA * rd1.GetString(12)
                        If rd1.GetString(3) = 1 Then
                            ListView3.Items(rslt).SubItems.Add("0")
                            totwt = totwt + 0
                        Else
                            ListView3.Items(rslt).SubItems.Add(Format(total_amount, "0.00"))
                            trec = trec + 1
                            totwt = totwt + Format(total_amount, "0.00")
                        End If
                    Catch ex As Exception
                        ListView3.Items(rslt).SubItems.Add("")
                        totwt = totwt + 0
                    End Try
                End If

                ' These two columns follow the amount; the summary row puts "-" in both to keep
                ' the columns aligned.
                ListView3.Items(rslt).SubItems.Add(rd1.GetString(1)) 'indexid for edit and delete

                ListView3.Items(rslt).SubItems.Add(rd1.GetString(7)) 'pageno

                ' rslt and tot_isu both rise once per record, so after the loops rslt is the index
                ' the summary row will take.
                rslt = rslt + 1

                tot_isu = tot_isu + 1

            End While
            ' rd1 must be closed before the next date's query runs on con.
            rd1.Close()

        Next

        ' The summary row lines up with the data columns: the counts sit under the bale and stock
        ' columns, weigdecimal under weight or area, and totwt under amount. For example, 5
        ' records with 3 counted and trec starting at 0 show Isu.5, Rec.3 and Bal.2.
        ListView3.Items.Add("-")
        ListView3.Items(rslt).BackColor = Color.LightSkyBlue
        ListView3.Items(rslt).SubItems.Add("Tot.Pcs")
        ListView3.Items(rslt).SubItems.Add("Isu." & tot_isu)
        ListView3.Items(rslt).SubItems.Add("Rec." & trec)
        ListView3.Items(rslt).SubItems.Add("Bal." & tot_isu - trec)
        ListView3.Items(rslt).SubItems.Add("-")
        ListView3.Items(rslt).SubItems.Add(weigdecimal)
        ListView3.Items(rslt).SubItems.Add("-")
        ListView3.Items(rslt).SubItems.Add("-")
        ListView3.Items(rslt).SubItems.Add("-")
        ' This is the sum of the rounded amounts of received rows.
        ListView3.Items(rslt).SubItems.Add(totwt)
        ListView3.Items(rslt).SubItems.Add("-")
        ListView3.Items(rslt).SubItems.Add("-")
    End Function
End Class
