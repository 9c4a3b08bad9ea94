' Builds a running stock ledger in ListView1 from the dyngissu and dyngrec tables. It covers one
' chosen material or color, or each material or color in turn, and can write the closing balance
' back to the materials and materials2 tables. pur_date2 first picks the list of items or colors
' to walk. For each one it gathers the distinct dates from both tables, sorts them with
' CheckGreaterMonth, then replays each dyngissu gpno group as an addition and each dyngrec chno
' group as a subtraction. Balances build from a fixed start date, so Datfrom only hides rows; it
' never resets the balance. Each pass ends with a green total row, and the connection con must
' already be open while con1 must be closed.
Imports MySql.Data.MySqlClient
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound of the report: dates after its Text are dropped while the date list is built,
    ''' and the total row is labelled with this text.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Lower bound for display only. Earlier dates still feed the running balance, so the first
    ''' shown row opens with the carried-forward amount.
    ''' </summary>
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Always returns Nothing; its results are the rows added to ListView1 and, with CheckBox3
    ''' checked, the database updates. ListView1 should be empty on entry, since rows are addressed
    ''' through the counter fl starting at zero rather than by what Items.Add returns.
    ''' </summary>
    Function pur_date2()
        pur_date2 = Nothing
        ' Holds the text of False and is compared against Boolean values. It marks whether the
        ' current pass has shown its first row, and is reset at the end of each pass.
        Dim item As String = False
        Dim unit2 As String = False
        If CheckBox3.Checked = True Then
            Label4.Text = " Please Wait Material Stock Data Updatinng "
        End If

        Dim rdr As MySqlDataReader
        Dim rdr1 As MySqlDataReader = Nothing
        Dim k As Integer = 0
        Dim cmd As MySqlCommand = New MySqlCommand
        Dim cmd1 As MySqlCommand = New MySqlCommand
        Dim issue As Decimal = Nothing
        Dim grec As Decimal = Nothing
        Dim opngbalance As Decimal
        move_progress()
        Dim balance As Decimal = Nothing
        Dim mdat As String = ""
        Dim mgpno As String = ""
        Dim submat As String = ""
        Dim mrecqty As String = ""
        Dim unit As String = False
        Dim k2 As String = ""
        ' Index in ListView1 of the row being filled; it advances after each shown ledger row and
        ' after each total row.
        Dim fl As Integer = 0
        ' Position in r1 of the item or color reported by the current pass.
        Dim k3 As Integer = 0
        Dim l3 As Integer = 0
        ' Distinct dates of the current pass, merged from both tables and later sorted.
        Dim c1 As List(Of String) = New List(Of String)
        Dim flag As Boolean = False
        ' True when a single item or color is selected, so the main loop runs exactly one pass.
        Dim flag5 As Boolean = False
        Dim r1 As List(Of String) = New List(Of String)
        ' Without CheckBox2 the passes are per item: an empty cmbitem means every item in dyngissu
        ' gets a pass. With CheckBox2 they are per color of cmbitem's item: an empty cmbsubitem
        ' means every color of that item. Only dyngissu is read here, so a value found only in
        ' dyngrec gets no pass.
        If CheckBox2.Checked = False Then
            If cmbitem.Text = "" Then
                flag5 = False
                Dim qr4 As String = "select distinct(item) from dyngissu  order by item"
                cmd = New MySqlCommand(qr4, con)
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    r1.Add(rdr.GetString(0))
                Loop
                rdr.Close()
                move_progress()
            Else
                flag5 = True
            End If
        Else
            If cmbsubitem.Text = "" Then
                flag5 = False
                Dim qr4 As String = "select distinct(color) from dyngissu where item = @item order by color"

                cmd = New MySqlCommand(qr4, con)
                cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    r1.Add(rdr.GetString(0))
                Loop
                rdr.Close()
            Else
                flag5 = True
            End If
        End If

        ' One pass per entry of r1, or one pass when flag5 is True, and the GoTo a jumps are the
        ' only exits. With three items in r1, passes run for k3 = 0, 1 and 2, and the next check
        ' finds k3 = r1.Count, clears the combo box and leaves. An empty r1 leaves at once with no
        ' rows.
        Do While 2 = 2
            If CheckBox2.Checked = False Then
                If flag5 = False Then
                    If k3 = r1.Count Then
                        cmbitem.Text = ""
                        GoTo a
                    Else
                        cmbitem.Text = r1(k3)
                    End If

                    ' Per-pass reset of the date list and totals. In the single-selection case
                    ' these keep their starting zero values.
                    c1.Clear()
                    grec = 0
                    issue = 0
                    balance = 0
                End If
            Else
                Try
                    Label3.Visible = True
                    Label4.Visible = True

                Catch ex As Exception

                End Try
                If flag5 = False Then
                    If k3 = r1.Count Then
                        cmbsubitem.Text = ""
                        GoTo a
                    Else
                        cmbsubitem.Text = r1(k3)
                    End If

                    c1.Clear()
                    grec = 0
                    issue = 0
                    balance = 0

                End If
            End If
            ' An empty cmbsubitem drops the color filter; otherwise both item and color must
            ' match.
            If cmbsubitem.Text = "" Then
                k2 = "select distinct(dat) from dyngissu where item=@item  order by dat"
            ElseIf CheckBox1.Checked = True Then
                k2 = "select distinct(dat) from dyngissu where item=@item and color =@color order by dat"
            Else
                k2 = "select distinct(dat) from dyngissu where item=@item and color=@color order by dat"

            End If

            cmd = New MySqlCommand(k2, con)
            cmd.Parameters.AddWithValue("@item", cmbitem.Text)
            cmd.Parameters.AddWithValue("@color", cmbsubitem.Text)
            rdr = cmd.ExecuteReader


            Do While rdr.Read
                flag = False
                mdat = rdr.GetString(0)
                ' Keeps only dates from the fixed start onwards and up to Datto, as judged by
                ' CheckGreaterMonth. Datfrom is not applied here, so earlier activity still builds
                ' the opening balance.
                If CheckGreaterMonth("01/04/2016", mdat) And CheckGreaterMonth(mdat, Datto.Text) = True Then

                Else
                    Continue Do
                End If
                ' Duplicate check: flag ends True only if no stored date equals mdat. The
                ' empty-list case is covered by the Count test below, since the For body does not
                ' run then.
                For k = 0 To c1.Count - 1
                    If c1(k) = mdat Then
                        flag = False
                        Exit For
                    Else
                        flag = True
                    End If
                Next
                If flag = True Or c1.Count = 0 Then
                    c1.Add(rdr.GetString(0))

                End If
            Loop
            rdr.Close()


            ' Dates from dyngrec go into the same c1 list, so a date present in both tables
            ' appears once.
            If cmbsubitem.Text = "" Then
                k2 = "select distinct(dat) from dyngrec where item=@item order by dat"
            ElseIf CheckBox1.Checked = True Then
                k2 = "select distinct(dat) from dyngrec where item=@item and color =@color order by dat"
            Else
                k2 = "select distinct(dat) from dyngrec where item=@item and color =@color order by dat"
            End If
            move_progress()
            cmd = New MySqlCommand(k2, con)
            cmd.Parameters.AddWithValue("@item", cmbitem.Text)
            cmd.Parameters.AddWithValue("@color", cmbsubitem.Text)
            rdr = cmd.ExecuteReader


            Do While rdr.Read
                flag = False

                mdat = rdr.GetString(0)
                If CheckGreaterMonth("01/04/2016", mdat) And CheckGreaterMonth(mdat, Datto.Text) = True Then

                Else
                    Continue Do
                End If
                For k = 0 To c1.Count - 1
                    If c1(k) = mdat Then
                        flag = False
                        Exit For
                    Else
                        flag = True
                    End If
                Next
                If flag = True Or c1.Count = 0 Then
                    c1.Add(rdr.GetString(0))

                End If
            Loop
            rdr.Close()

            l3 = 0
            ' Bubble sort. Neighbours are swapped whenever CheckGreaterMonth(earlier, later) is
            ' not True, and after pass k the last k entries are in place. For three dates this
            ' takes two passes over shrinking ranges.
            For k = 1 To c1.Count - 1
                For l3 = 1 To c1.Count - k

                    If CheckGreaterMonth(c1(l3 - 1), c1(l3)) = True Then
                    Else

                        k2 = c1(l3)
                        c1(l3) = c1(l3 - 1)
                        c1(l3 - 1) = k2
                    End If
                Next
            Next
            ' flag2 lets only a shown row on the first date (k = 0) carry a forced opening of
            ' 0.000. Rows on later dates show balance2, the balance just before that row.
            opngbalance = 0
            Dim flag2 As Boolean = False
            Dim balance2 As Decimal = 0.0
            ' Within each date, all dyngissu groups are replayed before any dyngrec group, so a
            ' same-day addition is listed ahead of a same-day subtraction.
            For k = 0 To c1.Count - 1
                opngbalance = 0
                Try


                    opngbalance = 0
                    If cmbsubitem.Text = "" Then
                        If ComboBox1.Text = "" Then
                            ' Distinct gpno values for the date, narrowed by color and by the name
                            ' in ComboBox1 when those are set; each value becomes at most one
                            ' ledger row.
                            k2 = "select distinct(gpno) from dyngissu where item=@item  and dat=@dat order by gpno"

                        Else
                            k2 = "select distinct(gpno) from dyngissu where item=@item  and dat=@dat and dyrname =@dyrname order by gpno"

                        End If
                    Else
                        If ComboBox1.Text = "" Then
                            k2 = "select distinct(gpno) from dyngissu where item=@item and color=@color and dat=@dat order by gpno"

                        Else
                            k2 = "select distinct(gpno) from dyngissu where item=@item and color=@color and dat=@dat and dyrname =@dyrname order by gpno"

                        End If
                    End If
                    cmd = New MySqlCommand(k2, con)
                    cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                    cmd.Parameters.AddWithValue("@color", cmbsubitem.Text)
                    cmd.Parameters.AddWithValue("@dat", c1(k))
                    cmd.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                    ' rdr1 stays open on con while each gpno is detailed, which is why the detail
                    ' query runs on the second connection con1.
                    rdr1 = cmd.ExecuteReader
                    Do While rdr1.Read
                        opngbalance = 0
                        Try
                            ' con1 is opened and closed once per group. If it is already open,
                            ' Open fails and the group is reported through MsgBox.
                            con1.Open()
                            move_progress()
                            If cmbsubitem.Text = "" Then
                                If ComboBox1.Text = "" Then
                                    k2 = "select * from dyngissu where item=@item  and dat=@dat and gpno=@gpno"
                                Else
                                    k2 = "select * from dyngissu where item=@item  and dat=@dat and gpno=@gpno and dyrname =@dyrname"

                                End If
                            Else
                                If ComboBox1.Text = "" Then
                                    k2 = "select * from dyngissu where item=@item and color=@color and dat=@dat and gpno=@gpno"
                                Else
                                    k2 = "select * from dyngissu where item=@item and color=@color and dat=@dat and gpno=@gpno and dyrname =@dyrname"
                                End If
                            End If
                            cmd1 = New MySqlCommand(k2, con1)
                            cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                            cmd1.Parameters.AddWithValue("@color", cmbsubitem.Text)
                            cmd1.Parameters.AddWithValue("@dat", c1(k))
                            cmd1.Parameters.AddWithValue("@gpno", rdr1.GetString(0))
                            cmd1.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                            rdr = cmd1.ExecuteReader
                            Do While rdr.Read
                                ' Column 5 quantities of all rows in the group are summed, so one
                                ' ledger row stands for the whole gpno.
                                opngbalance = opngbalance + CDbl(rdr.GetString(5))

                            Loop

                            mdat = rdr.GetString(1)
                            ' balance2 keeps the balance before this group for the opening column.
                            ' With a balance of 10 and a group sum of 4, the row shows opening
                            ' 10.000, addition 4, closing 14.000 and Dr.
                            balance2 = balance
                            balance = balance + opngbalance
                            grec = grec + opngbalance
                            ' The balance was already updated above, so groups hidden by Datfrom
                            ' still carry forward.
                            If CheckGreaterMonth(Datfrom.Text, mdat) And CheckGreaterMonth(mdat, Datto.Text) = True Then
                                ListView1.Items.Add(rdr.GetString(1))
                                ListView1.Items(fl).SubItems.Add(rdr.GetString(2))


                                ' With no name chosen, the third column shows column 0; with a
                                ' name chosen, it shows columns 3 and 4 joined by " # ".
                                If ComboBox1.Text = "" Then
                                    ListView1.Items(fl).SubItems.Add(rdr.GetString(0))
                                Else
                                    ListView1.Items(fl).SubItems.Add(rdr.GetString(3) & " # " & rdr.GetString(4))

                                End If
                                If k = 0 And flag2 = False Then
                                    flag2 = True
                                    Dim balance1 As Decimal = 0.0
                                    ListView1.Items(fl).SubItems.Add(Format(balance1, "0.000"))
                                Else
                                    ListView1.Items(fl).SubItems.Add(Format(balance2, "0.000"))
                                End If
                                ListView1.Items(fl).SubItems.Add(opngbalance)
                                ' On the first shown row of a pass, grec restarts as that row's
                                ' opening plus its addition and issue restarts at zero. The totals
                                ' then cover the displayed span plus its opening.
                                If item = False Then
                                    grec = balance2 + opngbalance
                                    issue = 0

                                    item = True
                                End If

                                ListView1.Items(fl).SubItems.Add(0)
                                ListView1.Items(fl).SubItems.Add(Format(balance, "0.000"))
                                ' A negative balance is marked Cr., and zero or positive is marked
                                ' Dr.
                                If balance < 0 Then
                                    ListView1.Items(fl).SubItems.Add("Cr.")
                                Else
                                    ListView1.Items(fl).SubItems.Add("Dr.")
                                End If


                                fl = fl + 1
                            End If
                            rdr.Close()
                            con1.Close()
                        Catch ex As Exception
                            rdr.Close()
                            con1.Close()
                            MsgBox(ex.Message)
                        End Try
                    Loop
                    rdr1.Close()
                Catch ex As Exception
                    ' A failure of the gpno query is swallowed after closing rdr1, and the dyngrec
                    ' half still runs for the same date.
                    rdr1.Close()
                End Try


                ' The same replay runs for dyngrec, grouped by chno. Quantities come from column 9
                ' and are subtracted, landing in the sixth column while the fifth gets 0.
                Try
                    If cmbsubitem.Text = "" Then
                        If ComboBox1.Text = "" Then
                            k2 = "select distinct(chno) from dyngrec where item=@item and dat=@dat order by chno"
                        Else
                            k2 = "select distinct(chno) from dyngrec where item=@item and dat=@dat and dyrname =@dyrname order by chno"

                        End If
                    Else
                        If ComboBox1.Text = "" Then
                            k2 = "select distinct(chno) from dyngrec where item=@item and color=@color and dat=@dat order by chno"
                        Else
                            k2 = "select distinct(chno) from dyngrec where item=@item and color=@color and dat=@dat and dyrname =@dyrname order by chno"

                        End If
                    End If
                    cmd = New MySqlCommand(k2, con)
                    cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                    cmd.Parameters.AddWithValue("@color", cmbsubitem.Text)
                    cmd.Parameters.AddWithValue("@dat", c1(k))
                    cmd.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                    rdr1 = cmd.ExecuteReader
                    Do While rdr1.Read
                        opngbalance = 0
                        move_progress()
                        Try
                            con1.Open()
                            If cmbsubitem.Text = "" Then
                                If ComboBox1.Text = "" Then
                                    k2 = "select * from dyngrec where item=@item and dat=@dat and chno=@chno"
                                Else
                                    k2 = "select * from dyngrec where item=@item and dat=@dat and chno=@chno and dyrname =@dyrname"

                                End If
                            Else
                                If ComboBox1.Text = "" Then
                                    k2 = "select * from dyngrec where item=@item and color=@color and dat=@dat and chno=@chno"
                                Else
                                    k2 = "select * from dyngrec where item=@item and color=@color and dat=@dat and chno=@chno and dyrname =@dyrname"

                                End If

                            End If

                            cmd1 = New MySqlCommand(k2, con1)
                            cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                            cmd1.Parameters.AddWithValue("@color", cmbsubitem.Text)
                            cmd1.Parameters.AddWithValue("@dat", c1(k))
                            cmd1.Parameters.AddWithValue("@chno", rdr1.GetString(0))
                            cmd1.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                            rdr = cmd1.ExecuteReader
                            Do While rdr.Read
                                opngbalance = opngbalance + CDbl(rdr.GetString(9))
                            Loop
                            ' Here the date is in column 2 and the extra text in columns 3, 0, 5
                            ' and 7, unlike the dyngissu layout.
                            mdat = rdr.GetString(2)
                            balance2 = balance
                            ' With a balance of 14 and a group sum of 3, the row shows opening
                            ' 14.000, subtraction 3, closing 11.000 and Dr. A sum of 20 would
                            ' instead give -6.000 and Cr.
                            balance = balance - opngbalance
                            issue = issue + opngbalance
                            If CheckGreaterMonth(Datfrom.Text, mdat) And CheckGreaterMonth(mdat, Datto.Text) = True Then
                                ListView1.Items.Add(rdr.GetString(2))

                                ListView1.Items(fl).SubItems.Add(rdr.GetString(3))
                                If ComboBox1.Text = "" Then
                                    ListView1.Items(fl).SubItems.Add(rdr.GetString(0) & " # " & rdr.GetString(7))
                                Else
                                    ListView1.Items(fl).SubItems.Add(rdr.GetString(5) & " # " & rdr.GetString(7))

                                End If

                                If k = 0 And flag2 = False Then
                                    flag2 = True
                                    Dim balance1 As Decimal = 0.0
                                    ListView1.Items(fl).SubItems.Add(Format(balance1, "0.000"))
                                Else
                                    ListView1.Items(fl).SubItems.Add(Format(balance2, "0.000"))
                                End If
                                ListView1.Items(fl).SubItems.Add(0)
                                ListView1.Items(fl).SubItems.Add(CStr(opngbalance))
                                ' If a pass's first shown row is a subtraction, grec takes the
                                ' opening balance alone and issue takes this amount.
                                If item = False Then
                                    grec = balance2
                                    issue = opngbalance

                                    item = True
                                End If
                                ListView1.Items(fl).SubItems.Add(Format(balance, "0.000"))
                                If balance < 0 Then
                                    ListView1.Items(fl).SubItems.Add("Cr.")
                                Else
                                    ListView1.Items(fl).SubItems.Add("Dr.")
                                End If


                                fl = fl + 1
                            End If
                            rdr.Close()
                            con1.Close()
                        Catch ex As Exception
                            rdr.Close()
                            con1.Close()
                            MsgBox(ex.Message)
                        End Try
                    Loop
                    rdr1.Close()
                Catch ex As Exception
                    rdr1.Close()
                End Try
            Next

            Dim bal As Decimal
            bal = 0.0


            ' In the total row, grec minus issue equals the last running balance. An opening of 10
            ' from before Datfrom, then an addition of 4 and a subtraction of 3, gives 14, 3 and
            ' 11.000.
            ListView1.Items.Add(Datto.Text)
            ListView1.Items(fl).SubItems.Add("Total")
            ' The third column names what the pass covered: the item, or the color when CheckBox2
            ' is checked.
            If CheckBox2.Checked = False Then
                ListView1.Items(fl).SubItems.Add(cmbitem.Text)
            Else
                ListView1.Items(fl).SubItems.Add(cmbsubitem.Text)
            End If
            ListView1.Items(fl).SubItems.Add("--")


            ListView1.Items(fl).SubItems.Add(grec)
            ListView1.Items(fl).SubItems.Add(issue)
            ' bal goes through three-decimal Format before the sign test and before it is written
            ' to the database.
            bal = Format(grec - issue, "0.000")
            ListView1.Items(fl).SubItems.Add(bal)
            If bal < 0 Then
                ListView1.Items(fl).SubItems.Add("Cr.")
            Else
                ListView1.Items(fl).SubItems.Add("Dr.")
            End If
            ListView1.Items(fl).BackColor = Color.LightGreen


            ' The stock of the material/submaterial row is set to the balance. Errors on
            ' materials are not caught here and leave the function.
            If CheckBox3.Checked = True Then
                unit = "Kg."
                Dim q1 As String = "update materials set quantity=@qty where material=@material and submaterial=@submaterial"
                Dim cmd3 As MySqlCommand = New MySqlCommand(q1, con)
                cmd3.Parameters.AddWithValue("@material", cmbitem.Text)
                cmd3.Parameters.AddWithValue("@submaterial", cmbsubitem.Text)
                cmd3.Parameters.AddWithValue("@qty", CStr(bal))
                cmd3.Parameters.AddWithValue("@unit", unit)
                cmd3.ExecuteNonQuery()
                ' Errors on materials2 are shown to the user; materials has already been updated.
                Try
                    ' The materials2 row is replaced by deleting and then inserting. The insert
                    ' below still runs if this delete fails.
                    Dim q As String = "delete from materials2 where material=@material and submaterial=@submaterial"
                    Dim cmd2 As MySqlCommand = New MySqlCommand(q, con)
                    cmd2.Parameters.AddWithValue("@material", cmbitem.Text)
                    cmd2.Parameters.AddWithValue("@submaterial", cmbsubitem.Text)

                    cmd2.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                Try
                    ' The balance goes into the fourth column and fixed '0' text into the other
                    ' trailing columns.
                    Dim qr As String = "insert into materials2 values(@material,@submaterial,'0',@qty,'0','0','0')"
                    Dim cmd2 As MySqlCommand = New MySqlCommand(qr, con)
                    cmd2.Parameters.AddWithValue("@material", cmbitem.Text)
                    cmd2.Parameters.AddWithValue("@submaterial", cmbsubitem.Text)
                    cmd2.Parameters.AddWithValue("@qty", CStr(bal))
                    cmd2.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                Label4.Text = " DATA UPDATED SUCCESFULLY "
            End If


            ' A single selection ends after its one pass. Otherwise the counters move to the next
            ' item or color.
            If flag5 = False Then
            Else
                GoTo a
            End If
            grec = Nothing
            issue = 0
            ' item is reset so the next pass again re-bases grec and issue on its first shown row.
            item = False
            k3 = k3 + 1
            ' Skips past the total row just filled, so the next pass starts on a new row index.
            fl = fl + 1

        Loop
a:

    End Function

End Class
