Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'LOAD_DATA
    Function load_data()
        ' c records whether a stock row was found for the bale. It is reset only at the start of
        ' each table block, not for each finishing row.
        Dim c As Boolean = False
        ' sv holds the finishing type name for the current table. It stays empty when
        ' finishingtype has no row for that table number.
        Dim sv As String = ""
        Dim ci As Integer = 0

        '*******************duplicate item check start**************************
        Dim totali As Integer = ListView2.Items.Count() - 1

        ' Compares the typed bale number with the first column of every row already listed, which
        ' this function fills from column 2 of the finishing row. With an empty list, totali is -1
        ' and the loop body never runs.
        For ci = ci To totali Step 1
            ' The typed text is compared exactly as it stands, with no trimming, so " A1" and "A1"
            ' count as different bales and both could be listed. A blank ComboBox2 matches a
            ' listed row whose text is also blank.
            If ComboBox2.Text = ListView2.Items(ci).Text Then
                ' The scan stops at the first matching row. A bale that somehow appears twice in
                ' the list is still reported with one message.
                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                ' Focus goes back to the bale box so another number can be typed straight away.
                ' ListView2, irec and every text box are left as they were before the call.
                ComboBox2.Focus()
                ' This is the only path that returns False. Nothing has been queried or added yet
                ' at this point.
                Return False
            Else

            End If
        Next
        '*******************duplicate item check end**************************

        irec = ListView2.Items.Count
        ' d counts the rows added from the current table. A nonzero count after a table ends the
        ' search, so tables are tried in order 1 to 10 and the first table holding the bale is the
        ' only one listed.
        Dim d As Integer = 0
        Dim k As Integer = 0
        ' m takes the unit word Meter, Feet or Yard from a row's unit code. It is assigned only
        ' when the code matches M, F or Y. For any other code it keeps the word set for an earlier
        ' row in the same call, or stays Nothing.
        Dim m As String
        ' h holds the SQL text of whichever query is built next. It is reused for the finishing
        ' query and then for both stock queries on every row. After a block it therefore holds a
        ' stock query, not the finishing query.
        Dim h As String
        ' unitCode holds the trimmed unit from finishing column 4. Only the blocks for tables 1
        ' and 3 use it. The other blocks read column 4 again each time they compare it.
        Dim unitCode As String
        ' clear_row is set to True once per call, before any table is queried. No path through
        ' this function changes it again.
        clear_row = True

        ' Each table block has its own Try. Any database or conversion error ends that block
        ' with a message, and d keeps the count reached so far. With no row added, the next
        ' table is searched.
        Try
            'TABLENAME 1 start
            d = 0
            sv = ""
            c = False
            ' Every block from here on follows the same steps. It reads the type name, opens the
            ' finishing query for the bale, looks up stock for each finishing row, then lists the
            ' row.
            Dim nsr1 As String
            ' The table number is written into the SQL text, so this block asks finishingtype only
            ' about table 1. Column 0 of a matching row is taken as the type name.
            nsr1 = "select * from finishingtype where tablename= 1 "
            Dim cmdnsr1 As MySqlCommand
            cmdnsr1 = New MySqlCommand(nsr1, con)
            ' The type reader and the finishing reader both run on con, which must already be
            ' open. This function opens and closes only con1.
            Dim typeReader1 As MySqlDataReader = cmdnsr1.ExecuteReader
            ' If finishingtype has several rows for this table number, the last one read wins.
            ' With none, sv stays empty and the row takes the area branch below.
            While typeReader1.Read = True
                ' The value is converted to String on assignment. A NULL type name cannot be
                ' converted, so it throws, and the block ends through the Catch below with no rows
                ' added for this table.
                sv = typeReader1.GetValue(0)
            End While
            ' Closed before the finishing query because a MySQL connection can hold only one open
            ' reader, and the next query also runs on con.
            typeReader1.Close()


            ' Checked CheckBox5 lists rows with instock=0; unchecked lists rows with instock=1.
            If CheckBox5.Checked = True Then
                ' The two query texts differ only in the instock value. In both, the bale number
                ' goes in through the @baleno parameter.
                h = "select * from finishing1 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing1 where instock=1 and baleno=@baleno"
            End If

            ' This reader stays open on con for the whole row loop, so every stock lookup inside
            ' the loop has to run on con1.
            Dim cmd1 As New MySqlCommand(h, con)
            ' ComboBox2.Text is bound as the parameter value. The bale number is therefore sent as
            ' data, and quote marks in it do not change the query text.
            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            ' Using disposes the finishing reader whenever the block is left, including through an
            ' exception. This frees con again for the next table's type query.
            Using finReader1 As MySqlDataReader = cmd1.ExecuteReader
            ' Each finishing row for the bale in this table is handled once. With no matching row
            ' the loop body never runs, d stays 0, and the search moves on to table 2.
            While finReader1.Read = True
                ' Closing con1 first also closes any reader still open on it, so each finishing
                ' row starts its lookups on a fresh connection.
                con1.Close()
                ' con1 is reopened on every finishing row. A table with four rows for the bale
                ' therefore opens con1 four times, and after the last row con1 stays open with no
                ' reader on it.
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd1 = New MySqlCommand(h, con1)
                ' The stock lookups use the typed bale number, not a value from the finishing row.
                ' Every row of this table therefore looks up the same stock rows.
                cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                ' rawstock is searched first. When it has a row, that row supplies subitems 3 to 5
                ' and tno, and finishedstock is never queried for this finishing row.
                Dim stockReader1 As MySqlDataReader = cmd1.ExecuteReader
                ' Only the first matching rawstock row is used.
                While stockReader1.Read = True
                    c = True
                    ' tno is set only from a matching stock row. Otherwise it keeps whatever value
                    ' it already held.
                    tno = stockReader1.GetValue(12)
                    Exit While
                End While
                ' finishedstock is consulted only when rawstock had no row. Because c is not reset
                ' per row, once one row of this table has found stock, later rows skip this
                ' fallback.
                If c = False Then
                    ' The empty rawstock reader must be closed before another command can run on
                    ' con1.
                    stockReader1.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd1 = New MySqlCommand(h, con1)
                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' stockReader1 now refers to the finishedstock result. The column reads
                    ' further down take columns 2, 3 and 5 from that table instead of rawstock.
                    stockReader1 = cmd1.ExecuteReader
                    While stockReader1.Read = True
                        c = True
                        tno = stockReader1.GetValue(12)
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' With no stock row in either table, this finishing row is not listed. Because
                    ' every row repeats the same lookup, a table whose bale has no stock adds
                    ' nothing, d stays 0, and the next table is searched.
                    stockReader1.Close()
                    ' Continue While skips the add and both counters. irec still equals the list
                    ' count when the next row is handled.
                    Continue While
                End If
                ' Items.Add appends at the end of the list. irec was set to the item count before
                ' the search and advances once per listed row, so Items(irec) in the following
                ' lines is the item just added.
                ListView2.Items.Add(finReader1.GetValue(2))
                ' Row layout: the item text is finishing column 2. Subitems 1 and 2 are finishing
                ' columns 0 and 1, and 3 to 5 are stock columns 2, 3 and 5. Subitem 6 is finishing
                ' column 10, and 7 is finishing column 11 or the area. Subitems 8 to 12 are
                ' finishing columns 5 and 4, column 12, the type name and column 15. Subitem 13 is
                ' tno.
                ListView2.Items(irec).SubItems.Add(finReader1.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader1.GetValue(1))
                ' stockReader1 must be on a row here. A row whose bale matched neither stock table
                ' is skipped before its item is added.
                ListView2.Items(irec).SubItems.Add(stockReader1.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader1.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader1.GetValue(5))

                ' The named types take both size columns, 10 and 11, and show column 11 in
                ' TextBox6. Any other type, including an empty sv, takes column 10 plus a computed
                ' area.
                If sv = "BINDING" Then
                    ' BINDING rows keep both stored size values. Subitem 6 is column 10 and
                    ' subitem 7 is column 11, no area is worked out, and cAREA is left untouched.
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(11))
                    ' A NULL in column 11 makes GetString throw, which ends this table's block
                    ' through the Catch and its message.
                    TextBox6.Text = finReader1.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(11))
                    TextBox6.Text = finReader1.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(11))
                    ' Each of the six named types in tables 1 and 3 to 10 fills subitems 6 and 7
                    ' the same way. Only the type name listed later as subitem 11 tells them
                    ' apart.
                    TextBox6.Text = finReader1.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader1.GetValue(11))
                    TextBox6.Text = finReader1.GetString(11)
                Else
                    unitCode = ""
                    ' ToString turns a NULL size into an empty string, so a missing size takes the
                    ' zero path below instead of throwing. For example, NULL gives "", "--" stays
                    ' "--", and any other text goes on to the unit check.
                    Dim size10 As String = finReader1.GetValue(10).ToString()
                    ' This is subitem 6 of the item, added straight after the three stock subitems
                    ' 3 to 5.
                    ListView2.Items(irec).SubItems.Add(size10)
                    ' TextBox6 shows the raw text. For a size of "--" it keeps showing "--" even
                    ' though subitem 6 is changed to "0" below.
                    TextBox6.Text = size10
                    ' An empty value or "--" in column 10 counts as no size. Subitem 6 is
                    ' overwritten with 0 and the area becomes 0.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ' Index 6 is the size subitem added just above. Only the list shows 0;
                        ' TextBox6 keeps the original text.
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        ' cAREA is stored as the string "0" and is added as subitem 7 once the
                        ' branch ends.
                        cAREA = "0"
                        ' Column 4 is converted to String here. A NULL unit cannot be converted
                        ' and ends the block through the Catch, after the item has already been
                        ' added to ListView2.
                        unitCode = finReader1.GetValue(4)
                        ' Trimming lets a unit stored with trailing spaces, such as "M  ", still
                        ' match below.
                        unitCode = Trim(unitCode)
                        ' In the zero-size path the unit only sets m. calculateArea is not called
                        ' here, so cAREA stays "0".
                        If unitCode = "M" Then
                            m = "Meter"
                        ElseIf unitCode = "F" Then
                            m = "Feet"
                        ElseIf unitCode = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        ' Outside the zero path, the unit decides which unit name is passed to
                        ' calculateArea. For example, a stored unit of "F " trims to "F", so
                        ' calculateArea is called with column 10 and "Feet".
                        unitCode = finReader1.GetValue(4)
                        unitCode = Trim(unitCode)
                        ' Only M, F and Y call calculateArea. Any other unit skips it, and cAREA
                        ' keeps the value it already had.
                        If unitCode = "M" Then
                            m = "Meter"
                            ' Whatever calculateArea leaves in cAREA is what gets listed as
                            ' subitem 7 below.
                            calculateArea(finReader1.GetValue(10), "Meter")
                        ElseIf unitCode = "F" Then
                            m = "Feet"
                            calculateArea(finReader1.GetValue(10), "Feet")
                        ElseIf unitCode = "Y" Then
                            m = "Yard"
                            ' The unit name passed here is the full word, not the one-letter code
                            ' read from column 4.
                            calculateArea(finReader1.GetValue(10), "Yard")
                        End If
                    End If
                    ' Added after the branch so it lands at subitem 7, the same position the named
                    ' types use for column 11.
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ' Every type adds these same five subitems. Subitems 8 to 12 therefore sit in the
                ' same positions whichever size branch ran.
                ListView2.Items(irec).SubItems.Add(finReader1.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader1.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader1.GetValue(12))
                ' The type name read from finishingtype is listed here. It is an empty string when
                ' table 1 has no finishingtype row.
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader1.GetValue(15))
                ' Only table 1 guards this add. If it fails, 0 is listed in place of tno.
                Try
                    ListView2.Items(irec).SubItems.Add(tno)
                Catch ex As Exception
                    ListView2.Items(irec).SubItems.Add(0)
                End Try
                ' Column 15 is converted to String for the text box. A NULL here throws after the
                ' item and all its subitems are already in the list.
                TextBox4.Text = finReader1.GetValue(15)
                ' Subitem 8 is finishing column 5 and subitem 10 is column 12. These text boxes
                ' are overwritten for every row, so after several rows they show the last one.
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec must advance with every added item, because each new row is addressed as
                ' ListView2.Items(irec) right after ListView2.Items.Add.
                irec = irec + 1
                ' Closed for each row. con1 is also closed and reopened at the top of the next
                ' row.
                stockReader1.Close()
            End While
            ' The finishing reader is closed so the next table's queries can use con.
            finReader1.Close()
            End Using
            ' Leaving through Exit Function returns Nothing, which reads as False when converted
            ' to Boolean. Only the end of the function returns True.
            If d <> 0 Then
                ' cAREA is cleared on every exit after a search, so the next call does not start
                ' with this carpet's area.
                cAREA = Nothing
                ' Returning here leaves tables 2 to 10 unqueried. For example, a bale with two
                ' rows in finishing1 and one in finishing4 lists only the two rows from table 1.
                Exit Function
            End If

        Catch ex As Exception
            ' The Catch only reports the error. Table 1's d check sits inside the Try, so an error
            ' after rows were added skips that check, and table 2 is then searched with d reset to
            ' 0.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        'TABLENAME 1 end

        'TABLENAME 2 start
        Try
            ' d is reset, so the count checked after this block covers only rows added from
            ' finishing2.
            d = 0
            ' Clearing sv stops table 1's type name from being applied to this table's rows when
            ' finishingtype has no row for table 2.
            sv = ""
            ' c is reset so that a stock match found while handling table 1 cannot let this
            ' table's rows skip their own lookups.
            c = False
            Dim nsr2 As String
            nsr2 = "select * from finishingtype where tablename= 2 "
            Dim cmdnsr2 As MySqlCommand
            cmdnsr2 = New MySqlCommand(nsr2, con)
            Dim typeReader2 As MySqlDataReader = cmdnsr2.ExecuteReader
            While typeReader2.Read = True
                ' As in table 1, the last finishingtype row read for table 2 gives the type name,
                ' and a NULL name throws into this block's Catch.
                sv = typeReader2.GetValue(0)
            End While
            ' The type reader is closed before the finishing2 query, which runs on the same
            ' connection.
            typeReader2.Close()


            ' The instock filter matches table 1: checked reads rows with instock 0, unchecked
            ' reads rows with instock 1.
            If CheckBox5.Checked = True Then
                h = "select * from finishing2 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing2 where instock=1 and baleno=@baleno"
            End If
            Dim cmd2 As New MySqlCommand(h, con)
            cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader2 As MySqlDataReader = cmd2.ExecuteReader
            While finReader2.Read = True
                ' Each finishing2 row again gets a freshly opened con1 before its stock queries
                ' run.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd2 = New MySqlCommand(h, con1)
                cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader2 As MySqlDataReader = cmd2.ExecuteReader
                While stockReader2.Read = True
                    c = True
                    ' Table 2 reads tno from stock column 12, the same source table 1 uses, and
                    ' lists it as subitem 13 further down.
                    tno = stockReader2.GetValue(12)
                    Exit While
                End While
                If c = False Then
                    stockReader2.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd2 = New MySqlCommand(h, con1)
                    cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' The finishedstock fallback runs only while c is still False for this table.
                    stockReader2 = cmd2.ExecuteReader
                    While stockReader2.Read = True
                        c = True
                        tno = stockReader2.GetValue(12)
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' A bale with no stock in either table is skipped here in the same way as in
                    ' table 1.
                    stockReader2.Close()
                    Continue While
                End If
                ' irec carries on from the list count, so rows from table 2 are appended after any
                ' rows listed before this call.
                ListView2.Items.Add(finReader2.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader2.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader2.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader2.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader2.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader2.GetValue(5))

                ' This table has no THOKAI or REPAIR branch, so those types take the area branch
                ' here, unlike tables 1 and 3 to 10.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader2.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader2.GetValue(11))
                    TextBox6.Text = finReader2.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader2.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader2.GetValue(11))
                    TextBox6.Text = finReader2.GetString(11)
                Else
                    ' A NULL size again becomes "" through ToString and takes the zero path.
                    Dim size10 As String = finReader2.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' In Visual Basic, a string compared with Nothing is equal when it is empty.
                    ' The first and last tests therefore both match "", and only "--" adds a case.
                    ' For example, a NULL size lists 0 as both size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        ' The unit is compared here without trimming.
                        If finReader2.GetValue(4) = "M" Then
                            ' A unit stored as "M " matches none of these tests, so m keeps its
                            ' earlier value. The listed area is 0 either way.
                            m = "Meter"
                        ElseIf finReader2.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader2.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else
                        ' Outside the zero path the unit is trimmed before each test, so "F "
                        ' still calls calculateArea with "Feet". Any other unit leaves cAREA as an
                        ' earlier row in this call set it.
                        If Trim(finReader2.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader2.GetValue(10), "Meter")
                        ElseIf Trim(finReader2.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader2.GetValue(10), "Feet")
                        ElseIf Trim(finReader2.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader2.GetValue(10), "Yard")
                        ElseIf finReader2.GetValue(4) = "Y " Then
                            m = "Yard"
                            calculateArea(finReader2.GetValue(10), "Yard")
                        End If
                    End If

                    ' cAREA lands at subitem 7, the same place as in table 1. Subitems 8 to 13
                    ' follow in the same order.
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(finReader2.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader2.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader2.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader2.GetValue(15))
                ' This add is not guarded as in table 1. Tables 3 to 10 do not add tno at all, so
                ' their rows have one subitem fewer.
                ListView2.Items(irec).SubItems.Add(tno)

                ' Column 15 is converted to String for TextBox4. As in table 1, these text boxes
                ' end up showing the last listed row.
                TextBox4.Text = finReader2.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                ' The stock reader is closed before the next row reopens con1.
                stockReader2.Close()
            End While
            finReader2.Close()
            End Using

        Catch ex As Exception
            ' The error message is shown and the code goes on to the d check below.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        'TABLENAME 2 end

        'TABLENAME 3 start
        If d <> 0 Then
            ' This check comes after table 2's Catch, so rows added before an error in table 2
            ' still stop the search here.
            cAREA = Nothing
            Exit Function
        End If
        Try
            ' From here on, each block resets d before it searches and checks d after its Catch.
            d = 0
            sv = ""
            c = False
            Dim nsr As String
            ' This block reads the type name for table 3 only. A missing row leaves sv empty, so
            ' rows take the area path.
            nsr = "select * from finishingtype where tablename= 3 "
            Dim cmdnsr As MySqlCommand
            cmdnsr = New MySqlCommand(nsr, con)
            Dim typeReader3 As MySqlDataReader = cmdnsr.ExecuteReader
            While typeReader3.Read = True
                ' If finishingtype holds several rows for table 3, the last one read decides the
                ' type name.
                sv = typeReader3.GetValue(0)
            End While
            typeReader3.Close()


            If CheckBox5.Checked = True Then
                ' finishing3 is searched with the same instock rule as the earlier tables,
                ' controlled by CheckBox5.
                h = "select * from finishing3 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing3 where instock=1 and baleno=@baleno"
            End If

            ' The finishing3 reader stays open on con for the whole row loop, so the stock queries
            ' below run on con1.
            Dim cmd3 As New MySqlCommand(h, con)
            cmd3.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader3 As MySqlDataReader = cmd3.ExecuteReader
            While finReader3.Read = True
                ' con1 is closed and reopened for each finishing3 row before its stock queries.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd3 = New MySqlCommand(h, con1)
                cmd3.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                ' From table 3 on, the stock row only supplies subitems 3 to 5 and decides whether
                ' the bale is listed.
                Dim stockReader3 As MySqlDataReader = cmd3.ExecuteReader
                ' Tables 3 to 10 do not read tno from stock; only c is set.
                While stockReader3.Read = True
                    c = True
                    Exit While
                End While
                ' The finishedstock fallback is tried only while c is still False for table 3.
                If c = False Then
                    stockReader3.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd3 = New MySqlCommand(h, con1)
                    cmd3.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    stockReader3 = cmd3.ExecuteReader
                    While stockReader3.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' No stock for the bale means no row from table 3 is listed, and d stays 0.
                    stockReader3.Close()
                    Continue While
                End If
                ' The item text again comes from finishing column 2. The duplicate scan at the top
                ' compares this text with the typed bale on later calls.
                ListView2.Items.Add(finReader3.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader3.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader3.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader3.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader3.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader3.GetValue(5))

                ' Table 3 recognises the same six named types as table 1, all of which list column
                ' 11 in place of an area.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(11))
                    TextBox6.Text = finReader3.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(11))
                    TextBox6.Text = finReader3.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(11))
                    TextBox6.Text = finReader3.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader3.GetValue(11))
                    TextBox6.Text = finReader3.GetString(11)
                Else
                    Dim size10 As String = finReader3.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10
                    unitCode = ""
                    ' A NULL, empty or "--" size in finishing3 lists 0 for both size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        ' Table 3 trims the unit in the zero path as well, like table 1, so "Y "
                        ' still sets m to Yard.
                        unitCode = finReader3.GetValue(4)
                        unitCode = Trim(unitCode)
                        If unitCode = "M" Then
                            m = "Meter"
                        ElseIf unitCode = "F" Then
                            m = "Feet"
                        ElseIf unitCode = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        ' The trimmed unit picks the unit name passed to calculateArea. For
                        ' example, "M" calls calculateArea with column 10 and "Meter".
                        unitCode = finReader3.GetValue(4)
                        unitCode = Trim(unitCode)
                        If unitCode = "M" Then
                            m = "Meter"
                            calculateArea(finReader3.GetValue(10), "Meter")
                        ElseIf unitCode = "F" Then
                            m = "Feet"
                            calculateArea(finReader3.GetValue(10), "Feet")
                        ElseIf unitCode = "Y" Then
                            m = "Yard"
                            calculateArea(finReader3.GetValue(10), "Yard")
                        End If
                    End If
                    ' Whatever value cAREA holds after the unit check is listed as subitem 7.
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(finReader3.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader3.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader3.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ' Column 15 is the last subitem for tables 3 to 10. With no tno added, these rows
                ' end at subitem 12.
                ListView2.Items(irec).SubItems.Add(finReader3.GetValue(15))

                TextBox4.Text = finReader3.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                ' Subitem 10 is finishing column 12, copied into TextBox5 for each listed row.
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec advances only for rows that were actually listed, so it keeps matching the
                ' list count.
                irec = irec + 1
                stockReader3.Close()
            End While
            ' The finishing3 reader is closed so con is free for the next table's type query.
            finReader3.Close()
            End Using

        Catch ex As Exception
            ' An error in table 3 is shown, and the search goes on to table 4 when no row was
            ' listed.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' For example, take a bale found only in finishing3. Tables 1 and 2 add nothing, table 3
        ' adds two rows, d is 2, and the call exits here without querying tables 4 to 10.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 3 end

        'TABLENAME 4 start

        Try
            ' The count for table 4 starts from zero, whatever earlier blocks recorded.
            d = 0
            sv = ""
            c = False
            Dim nsr4 As String
            ' This block reads the type name for table 4 from finishingtype column 0.
            nsr4 = "select * from finishingtype where tablename= 4 "
            Dim cmdnsr4 As MySqlCommand
            cmdnsr4 = New MySqlCommand(nsr4, con)
            Dim typeReader4 As MySqlDataReader = cmdnsr4.ExecuteReader
            While typeReader4.Read = True
                ' A NULL type name cannot become a String and ends the table 4 block through its
                ' Catch.
                sv = typeReader4.GetValue(0)
            End While
            typeReader4.Close()


            If CheckBox5.Checked = True Then
                ' The finishing4 rows are filtered by instock the same way as the earlier tables.
                h = "select * from finishing4 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing4 where instock=1 and baleno=@baleno"
            End If

            ' The finishing4 query runs on con, so the stock lookups for each row use con1.
            Dim cmd4 As New MySqlCommand(h, con)
            cmd4.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader4 As MySqlDataReader = cmd4.ExecuteReader
            While finReader4.Read = True
                ' con1 is reopened for each finishing4 row.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd4 = New MySqlCommand(h, con1)
                cmd4.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                ' The rawstock reader on con1 is read for at most one row.
                Dim stockReader4 As MySqlDataReader = cmd4.ExecuteReader
                While stockReader4.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader4.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    ' finishedstock is queried only when rawstock had no row for the bale.
                    cmd4 = New MySqlCommand(h, con1)
                    cmd4.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    stockReader4 = cmd4.ExecuteReader
                    While stockReader4.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' Rows of a bale with no stock are skipped, and d is not counted for them.
                    stockReader4.Close()
                    Continue While
                End If
                ' The new item is appended at index irec, the current end of the list.
                ListView2.Items.Add(finReader4.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader4.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader4.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader4.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader4.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader4.GetValue(5))

                ' Table 4 recognises the same six named types as tables 1 and 3.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(11))
                    TextBox6.Text = finReader4.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(11))
                    TextBox6.Text = finReader4.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(11))
                    TextBox6.Text = finReader4.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader4.GetValue(11))
                    TextBox6.Text = finReader4.GetString(11)
                Else
                    ' A NULL size becomes "" here and takes the zero path.
                    Dim size10 As String = finReader4.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' Empty or "--" sizes list 0 as size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        ' In the zero path, tables 4 to 10 compare the unit without trimming, so
                        ' "M " leaves m unchanged. The listed area is still 0.
                        If finReader4.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader4.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader4.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        ' Tables 4 to 10 trim the unit here, so a unit stored with trailing spaces
                        ' still matches M, F or Y.
                        If Trim(finReader4.GetValue(4)) = "M" Then
                            m = "Meter"
                            ' The value cAREA holds after this call is listed as subitem 7 a few
                            ' lines below.
                            calculateArea(finReader4.GetValue(10), "Meter")
                        ElseIf Trim(finReader4.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader4.GetValue(10), "Feet")
                        ElseIf Trim(finReader4.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader4.GetValue(10), "Yard")
                        End If
                    End If

                    ' Any unit other than M, F or Y leaves cAREA as an earlier row in this call
                    ' set it.
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(finReader4.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader4.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader4.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ' With column 15 added, a table 4 row ends at subitem 12.
                ListView2.Items(irec).SubItems.Add(finReader4.GetValue(15))

                ' TextBox4 is overwritten for every listed row, so it shows the last one.
                TextBox4.Text = finReader4.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                ' The stock reader for this row is closed before the next row reopens con1.
                stockReader4.Close()
            End While
            ' The finishing4 reader is closed so con is free for table 5.
            finReader4.Close()
            End Using

        Catch ex As Exception
            ' An error in table 4 is shown, and the rows listed before it still count in d.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' One or more rows from finishing4 end the search here, and tables 5 to 10 are never
        ' queried.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 4 end

        'TABLENAME 5 start

        Try
            ' d is reset so that only rows from finishing5 decide whether the search stops after
            ' this block.
            d = 0
            sv = ""
            c = False
            Dim nsr5 As String
            ' This block reads the type name for table 5.
            nsr5 = "select * from finishingtype where tablename= 5 "
            Dim cmdnsr5 As MySqlCommand
            cmdnsr5 = New MySqlCommand(nsr5, con)
            Dim typeReader5 As MySqlDataReader = cmdnsr5.ExecuteReader
            While typeReader5.Read = True
                ' The last finishingtype row read for table 5 decides sv.
                sv = typeReader5.GetValue(0)
            End While
            typeReader5.Close()


            If CheckBox5.Checked = True Then
                ' The instock value used for finishing5 follows CheckBox5, as in every other
                ' block.
                h = "select * from finishing5 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing5 where instock=1 and baleno=@baleno"
            End If

            Dim cmd5 As New MySqlCommand(h, con)
            cmd5.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            ' Using disposes the finishing5 reader even when a row throws.
            Using finReader5 As MySqlDataReader = cmd5.ExecuteReader
            While finReader5.Read = True
                con1.Close()
                ' con1 is reopened for each finishing5 row.
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd5 = New MySqlCommand(h, con1)
                cmd5.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader5 As MySqlDataReader = cmd5.ExecuteReader
                While stockReader5.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader5.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd5 = New MySqlCommand(h, con1)
                    cmd5.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' finishedstock is tried only when rawstock had no row.
                    stockReader5 = cmd5.ExecuteReader
                    While stockReader5.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' No stock for the bale means finishing5 adds nothing.
                    stockReader5.Close()
                    Continue While
                End If
                ' The item is appended at irec, which equals the list count here.
                ListView2.Items.Add(finReader5.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader5.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader5.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader5.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader5.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader5.GetValue(5))

                ' Table 5 recognises the same six named types.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(11))
                    TextBox6.Text = finReader5.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(11))
                    TextBox6.Text = finReader5.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(11))
                    TextBox6.Text = finReader5.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader5.GetValue(11))
                    TextBox6.Text = finReader5.GetString(11)
                Else
                    ' A NULL size becomes an empty string and takes the zero path.
                    Dim size10 As String = finReader5.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        ' In the zero path the unit is compared untrimmed, so only an exact "M",
                        ' "F" or "Y" sets m.
                        If finReader5.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader5.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader5.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        ' Outside the zero path the unit is trimmed, so "Y " still calls
                        ' calculateArea with "Yard".
                        If Trim(finReader5.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader5.GetValue(10), "Meter")
                        ElseIf Trim(finReader5.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader5.GetValue(10), "Feet")
                        ElseIf Trim(finReader5.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader5.GetValue(10), "Yard")
                        End If
                    End If
                    ' cAREA is listed as subitem 7, after the size subitem.
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(finReader5.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader5.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader5.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader5.GetValue(15))

                ' TextBox4 takes column 15 of the row just listed.
                TextBox4.Text = finReader5.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec advances once for each row listed from finishing5.
                irec = irec + 1
                stockReader5.Close()
            End While
            finReader5.Close()
            End Using

        Catch ex As Exception
            ' An error in table 5 is shown, and the search moves on when d is still 0.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' Rows listed from finishing5 end the search here.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 5 end

        'TABLENAME 6 start
        Try
            ' The count for table 6 starts at zero.
            d = 0
            sv = ""
            c = False
            Dim nsr6 As String
            ' This block reads the type name for table 6.
            nsr6 = "select * from finishingtype where tablename= 6 "
            Dim cmdnsr6 As MySqlCommand
            cmdnsr6 = New MySqlCommand(nsr6, con)
            Dim typeReader6 As MySqlDataReader = cmdnsr6.ExecuteReader
            While typeReader6.Read = True
                sv = typeReader6.GetValue(0)
            End While
            typeReader6.Close()


            If CheckBox5.Checked = True Then
                ' finishing6 rows are filtered by instock according to CheckBox5.
                h = "select * from finishing6 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing6 where instock=1 and baleno=@baleno"
            End If

            ' The finishing6 reader holds con for the whole loop.
            Dim cmd6 As New MySqlCommand(h, con)
            cmd6.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader6 As MySqlDataReader = cmd6.ExecuteReader
            While finReader6.Read = True
                ' Each finishing6 row closes and reopens con1 before its stock queries.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd6 = New MySqlCommand(h, con1)
                cmd6.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader6 As MySqlDataReader = cmd6.ExecuteReader
                While stockReader6.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader6.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    ' finishedstock is searched only when rawstock returned no row.
                    cmd6 = New MySqlCommand(h, con1)
                    cmd6.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    stockReader6 = cmd6.ExecuteReader
                    While stockReader6.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' No stock for the bale means no finishing6 row is listed.
                    stockReader6.Close()
                    Continue While
                End If
                ' The item text is finishing column 2, which later calls compare in the duplicate
                ' scan.
                ListView2.Items.Add(finReader6.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader6.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader6.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader6.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader6.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader6.GetValue(5))

                ' The six named types list stored column 11 in place of an area.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(11))
                    TextBox6.Text = finReader6.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(11))
                    TextBox6.Text = finReader6.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(11))
                    TextBox6.Text = finReader6.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader6.GetValue(11))
                    TextBox6.Text = finReader6.GetString(11)
                Else
                    Dim size10 As String = finReader6.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' Empty or "--" sizes list 0 for size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If finReader6.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader6.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader6.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        ' The unit is trimmed before each test here, so units with trailing spaces
                        ' still reach calculateArea.
                        If Trim(finReader6.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader6.GetValue(10), "Meter")
                        ElseIf Trim(finReader6.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader6.GetValue(10), "Feet")
                        ElseIf Trim(finReader6.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader6.GetValue(10), "Yard")
                        End If
                    End If
                    ' Subitem 7 holds cAREA as it stands after the unit check.
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(finReader6.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader6.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader6.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader6.GetValue(15))

                ' The text boxes show the last row listed from finishing6.
                TextBox4.Text = finReader6.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                stockReader6.Close()
            End While
            ' The finishing6 reader is closed so con is free for table 7.
            finReader6.Close()
            End Using

        Catch ex As Exception
            ' An error in table 6 is shown, and rows already listed remain in ListView2.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

        ' Rows from finishing6 end the search here.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 6 end

        'TABLENAME 7 start

        Try
            ' The count for table 7 starts at zero.
            d = 0
            sv = ""
            c = False
            Dim nsr7 As String
            ' This block reads the type name for table 7.
            nsr7 = "select * from finishingtype where tablename= 7 "
            Dim cmdnsr7 As MySqlCommand
            cmdnsr7 = New MySqlCommand(nsr7, con)
            Dim typeReader7 As MySqlDataReader = cmdnsr7.ExecuteReader
            While typeReader7.Read = True
                sv = typeReader7.GetValue(0)
            End While
            typeReader7.Close()


            If CheckBox5.Checked = True Then
                ' finishing7 uses the same instock rule as the other tables.
                h = "select * from finishing7 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing7 where instock=1 and baleno=@baleno"
            End If

            Dim cmd7 As New MySqlCommand(h, con)
            cmd7.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader7 As MySqlDataReader = cmd7.ExecuteReader
            While finReader7.Read = True
                ' con1 is reopened for each finishing7 row.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd7 = New MySqlCommand(h, con1)
                cmd7.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader7 As MySqlDataReader = cmd7.ExecuteReader
                While stockReader7.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader7.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd7 = New MySqlCommand(h, con1)
                    cmd7.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' The fallback lookup in finishedstock runs while c is still False.
                    stockReader7 = cmd7.ExecuteReader
                    While stockReader7.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' Rows of a bale with no stock are skipped.
                    stockReader7.Close()
                    Continue While
                End If
                ' The item is appended at irec, the current end of ListView2.
                ListView2.Items.Add(finReader7.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader7.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader7.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader7.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader7.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader7.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(11))
                    TextBox6.Text = finReader7.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(11))
                    TextBox6.Text = finReader7.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(11))
                    TextBox6.Text = finReader7.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader7.GetValue(11))
                    TextBox6.Text = finReader7.GetString(11)
                Else
                    Dim size10 As String = finReader7.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' A NULL, empty or "--" size lists 0 for size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If finReader7.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader7.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader7.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        ' The trimmed unit picks Meter, Feet or Yard for calculateArea.
                        If Trim(finReader7.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader7.GetValue(10), "Meter")
                        ElseIf Trim(finReader7.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader7.GetValue(10), "Feet")
                        ElseIf Trim(finReader7.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader7.GetValue(10), "Yard")
                        End If

                    End If
                    ' Subitem 7 is cAREA.
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(finReader7.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader7.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader7.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader7.GetValue(15))

                TextBox4.Text = finReader7.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec advances for each listed finishing7 row.
                irec = irec + 1
                stockReader7.Close()
            End While
            finReader7.Close()
            End Using

        Catch ex As Exception
            ' An error in table 7 is shown before the d check below.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

        ' Rows from finishing7 end the search here.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 7 end

        'TABLENAME 8 start

        Try
            ' d is reset for table 8.
            d = 0
            sv = ""
            c = False
            Dim nsr8 As String
            ' This block reads the type name for table 8.
            nsr8 = "select * from finishingtype where tablename= 8 "
            Dim cmdnsr8 As MySqlCommand
            cmdnsr8 = New MySqlCommand(nsr8, con)
            Dim typeReader8 As MySqlDataReader = cmdnsr8.ExecuteReader
            While typeReader8.Read = True
                sv = typeReader8.GetValue(0)
            End While
            typeReader8.Close()


            If CheckBox5.Checked = True Then
                ' finishing8 rows are filtered by instock according to CheckBox5.
                h = "select * from finishing8 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing8 where instock=1 and baleno=@baleno"
            End If

            Dim cmd8 As New MySqlCommand(h, con)
            cmd8.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader8 As MySqlDataReader = cmd8.ExecuteReader
            While finReader8.Read = True
                ' con1 is reopened for each finishing8 row.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd8 = New MySqlCommand(h, con1)
                cmd8.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader8 As MySqlDataReader = cmd8.ExecuteReader
                While stockReader8.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader8.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd8 = New MySqlCommand(h, con1)
                    cmd8.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' finishedstock is queried when rawstock had no row.
                    stockReader8 = cmd8.ExecuteReader
                    While stockReader8.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' No stock means no row from finishing8 is listed.
                    stockReader8.Close()
                    Continue While
                End If
                ListView2.Items.Add(finReader8.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader8.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader8.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader8.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader8.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader8.GetValue(5))

                ' Named types list both stored size columns.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(11))
                    TextBox6.Text = finReader8.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(11))
                    TextBox6.Text = finReader8.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(11))
                    TextBox6.Text = finReader8.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader8.GetValue(11))
                    TextBox6.Text = finReader8.GetString(11)
                Else
                    Dim size10 As String = finReader8.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' Empty or "--" sizes list 0 for size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If finReader8.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader8.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader8.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        ' A trimmed M, F or Y calls calculateArea with the matching unit name.
                        If Trim(finReader8.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader8.GetValue(10), "Meter")
                        ElseIf Trim(finReader8.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader8.GetValue(10), "Feet")
                        ElseIf Trim(finReader8.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader8.GetValue(10), "Yard")
                        End If
                    End If
                    ' cAREA is added at subitem 7.
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(finReader8.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader8.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader8.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader8.GetValue(15))

                TextBox4.Text = finReader8.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec advances per listed finishing8 row.
                irec = irec + 1
                stockReader8.Close()
            End While
            finReader8.Close()
            End Using

        Catch ex As Exception
            ' An error in table 8 is shown before the d check.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' Rows from finishing8 end the search here.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 8 end

        'TABLENAME 9 start

        Try
            ' d is reset for table 9.
            d = 0
            sv = ""
            c = False
            Dim nsr9 As String
            ' This block reads the type name for table 9.
            nsr9 = "select * from finishingtype where tablename= 9 "
            Dim cmdnsr9 As MySqlCommand
            cmdnsr9 = New MySqlCommand(nsr9, con)
            Dim typeReader9 As MySqlDataReader = cmdnsr9.ExecuteReader
            While typeReader9.Read = True
                sv = typeReader9.GetValue(0)
            End While
            typeReader9.Close()


            If CheckBox5.Checked = True Then
                ' finishing9 rows are filtered by instock according to CheckBox5.
                h = "select * from finishing9 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing9 where instock=1 and baleno=@baleno"
            End If

            Dim cmd9 As New MySqlCommand(h, con)
            cmd9.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader9 As MySqlDataReader = cmd9.ExecuteReader
            While finReader9.Read = True
                ' con1 is reopened for each finishing9 row.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd9 = New MySqlCommand(h, con1)
                cmd9.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader9 As MySqlDataReader = cmd9.ExecuteReader
                While stockReader9.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader9.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd9 = New MySqlCommand(h, con1)
                    cmd9.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' finishedstock is the fallback when rawstock has no row.
                    stockReader9 = cmd9.ExecuteReader
                    While stockReader9.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' No stock means no row from finishing9 is listed.
                    stockReader9.Close()
                    Continue While
                End If
                ListView2.Items.Add(finReader9.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader9.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader9.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader9.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader9.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader9.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(11))
                    TextBox6.Text = finReader9.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(11))
                    TextBox6.Text = finReader9.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(11))
                    TextBox6.Text = finReader9.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader9.GetValue(11))
                    TextBox6.Text = finReader9.GetString(11)
                Else
                    Dim size10 As String = finReader9.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' Empty or "--" sizes list 0.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If finReader9.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader9.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader9.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        ' The trimmed unit chooses the unit name passed to calculateArea.
                        If Trim(finReader9.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader9.GetValue(10), "Meter")
                        ElseIf Trim(finReader9.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader9.GetValue(10), "Feet")
                        ElseIf Trim(finReader9.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader9.GetValue(10), "Yard")
                        End If
                    End If
                    ' cAREA is added at subitem 7.
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(finReader9.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader9.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader9.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader9.GetValue(15))

                TextBox4.Text = finReader9.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec advances per listed finishing9 row.
                irec = irec + 1
                stockReader9.Close()
            End While
            finReader9.Close()
            End Using

        Catch ex As Exception
            ' An error in table 9 is shown before the d check.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try


        ' Rows from finishing9 end the search. Otherwise table 10 is tried as the last table.
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 9 end

        'TABLENAME 10 start

        Try
            ' Table 10 is searched last. Its row count is never checked, so the function runs on
            ' to the end whether or not a row was added here.
            d = 0
            ' sv is cleared so table 9's type name cannot carry into table 10.
            sv = ""
            c = False
            Dim nsr10 As String
            ' This block reads the type name for table 10.
            nsr10 = "select * from finishingtype where tablename= 10 "
            Dim cmdnsr10 As MySqlCommand
            cmdnsr10 = New MySqlCommand(nsr10, con)
            Dim typeReader10 As MySqlDataReader = cmdnsr10.ExecuteReader
            While typeReader10.Read = True
                sv = typeReader10.GetValue(0)
            End While
            typeReader10.Close()


            If CheckBox5.Checked = True Then
                ' finishing10 rows are filtered by instock according to CheckBox5.
                h = "select * from finishing10 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing10 where instock=1 and baleno=@baleno"
            End If

            Dim cmd10 As New MySqlCommand(h, con)
            cmd10.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using finReader10 As MySqlDataReader = cmd10.ExecuteReader
            While finReader10.Read = True
                ' con1 is reopened for each finishing10 row.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                cmd10 = New MySqlCommand(h, con1)
                cmd10.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim stockReader10 As MySqlDataReader = cmd10.ExecuteReader
                While stockReader10.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    stockReader10.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    cmd10 = New MySqlCommand(h, con1)
                    cmd10.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' finishedstock is the fallback when rawstock has no row.
                    stockReader10 = cmd10.ExecuteReader
                    While stockReader10.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    ' No stock means no row from finishing10 is listed.
                    stockReader10.Close()
                    Continue While
                End If
                ' The item is appended at irec, the current end of the list.
                ListView2.Items.Add(finReader10.GetValue(2))
                ListView2.Items(irec).SubItems.Add(finReader10.GetValue(0))
                ListView2.Items(irec).SubItems.Add(finReader10.GetValue(1))
                ListView2.Items(irec).SubItems.Add(stockReader10.GetValue(2))
                ListView2.Items(irec).SubItems.Add(stockReader10.GetValue(3))
                ListView2.Items(irec).SubItems.Add(stockReader10.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(11))
                    TextBox6.Text = finReader10.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(11))
                    TextBox6.Text = finReader10.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(11))
                    TextBox6.Text = finReader10.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(finReader10.GetValue(11))
                    TextBox6.Text = finReader10.GetString(11)
                Else
                    Dim size10 As String = finReader10.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    ' Empty or "--" sizes list 0 for size and area.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If finReader10.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf finReader10.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf finReader10.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        ' The trimmed unit chooses Meter, Feet or Yard for calculateArea.
                        If Trim(finReader10.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(finReader10.GetValue(10), "Meter")
                        ElseIf Trim(finReader10.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(finReader10.GetValue(10), "Feet")
                        ElseIf Trim(finReader10.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(finReader10.GetValue(10), "Yard")
                        End If
                    End If
                    ' cAREA is added at subitem 7.
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(finReader10.GetValue(5))
                ListView2.Items(irec).SubItems.Add(finReader10.GetValue(4))
                ListView2.Items(irec).SubItems.Add(finReader10.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(finReader10.GetValue(15))

                TextBox4.Text = finReader10.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                ' irec advances per listed finishing10 row.
                irec = irec + 1
                stockReader10.Close()
            End While
            ' The finishing10 reader is closed before the function ends.
            finReader10.Close()
            End Using

        Catch ex As Exception
            ' An error in table 10 is shown, and the function still runs on to clear cAREA and
            ' return True.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

        'TABLENAME 10 end
        cAREA = Nothing
        ' True is returned both when table 10 matched and when no table held the bale, so the
        ' result does not tell those two apart.
        Return True
    End Function

End Class
