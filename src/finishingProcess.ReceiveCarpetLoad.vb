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
            If ComboBox2.Text = ListView2.Items(ci).Text Then
                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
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
        Dim m As String
        Dim h As String
        Dim sss As String
        clear_row = True

        ' Each table block has its own Try. Any database or conversion error ends that block
        ' with a message, and d keeps the count reached so far. With no row added, the next
        ' table is searched.
        Try
            'TABLENAME 1 start
            d = 0
            sv = ""
            c = False
            Dim nsr1 As String
            nsr1 = "select * from finishingtype where tablename= 1 "
            Dim cmdnsr1 As MySqlCommand
            cmdnsr1 = New MySqlCommand(nsr1, con)
            Dim monu1 As MySqlDataReader = cmdnsr1.ExecuteReader
            ' If finishingtype has several rows for this table number, the last one read wins.
            ' With none, sv stays empty and the row takes the area branch below.
            While monu1.Read = True
                sv = monu1.GetValue(0)
            End While
            ' Closed before the finishing query because a MySQL connection can hold only one open
            ' reader, and the next query also runs on con.
            monu1.Close()


            ' Checked CheckBox5 lists rows with instock=0; unchecked lists rows with instock=1.
            If CheckBox5.Checked = True Then
                h = "select * from finishing1 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing1 where instock=1 and baleno=@baleno"
            End If

            ' This reader stays open on con for the whole row loop, so every stock lookup inside
            ' the loop has to run on con1.
            Dim rawli As New MySqlCommand(h, con)
            rawli.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii As MySqlDataReader = rawli.ExecuteReader
            While rawrii.Read = True
                ' Closing con1 first also closes any reader still open on it, so each finishing
                ' row starts its lookups on a fresh connection.
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli = New MySqlCommand(h, con1)
                rawli.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli As MySqlDataReader = rawli.ExecuteReader
                ' Only the first matching rawstock row is used.
                While myli.Read = True
                    c = True
                    ' tno is set only from a matching stock row. Otherwise it keeps whatever value
                    ' it already held.
                    tno = myli.GetValue(12)
                    Exit While
                End While
                ' finishedstock is consulted only when rawstock had no row. Because c is not reset
                ' per row, once one row of this table has found stock, later rows skip this
                ' fallback.
                If c = False Then
                    myli.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli = New MySqlCommand(h, con1)
                    rawli.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli = rawli.ExecuteReader
                    While myli.Read = True
                        c = True
                        tno = myli.GetValue(12)
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii.GetValue(2))
                ' Row layout: the item text is finishing column 2. Subitems 1 and 2 are finishing
                ' columns 0 and 1, and 3 to 5 are stock columns 2, 3 and 5. Subitem 6 is finishing
                ' column 10, and 7 is finishing column 11 or the area. Subitems 8 to 12 are
                ' finishing columns 5 and 4, column 12, the type name and column 15. Subitem 13 is
                ' tno.
                ListView2.Items(irec).SubItems.Add(rawrii.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii.GetValue(1))
                ' myli must be on a row here. A row whose bale matched neither stock table is
                ' skipped before its item is added.
                ListView2.Items(irec).SubItems.Add(myli.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli.GetValue(5))

                ' The named types take both size columns, 10 and 11, and show column 11 in
                ' TextBox6. Any other type, including an empty sv, takes column 10 plus a computed
                ' area.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(11))
                    ' A NULL in column 11 makes GetString throw, which ends this table's block
                    ' through the Catch and its message.
                    TextBox6.Text = rawrii.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(11))
                    TextBox6.Text = rawrii.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(11))
                    TextBox6.Text = rawrii.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii.GetValue(11))
                    TextBox6.Text = rawrii.GetString(11)
                Else
                    sss = ""
                    Dim size10 As String = rawrii.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10
                    ' An empty value or "--" in column 10 counts as no size. Subitem 6 is
                    ' overwritten with 0 and the area becomes 0.
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        sss = rawrii.GetValue(4)
                        ' Trimming lets a unit stored with trailing spaces, such as "M  ", still
                        ' match below.
                        sss = Trim(sss)
                        If sss = "M" Then
                            m = "Meter"
                        ElseIf sss = "F" Then
                            m = "Feet"
                        ElseIf sss = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        sss = rawrii.GetValue(4)
                        sss = Trim(sss)
                        ' Only M, F and Y call calculateArea. Any other unit skips it, and cAREA
                        ' keeps the value it already had.
                        If sss = "M" Then
                            m = "Meter"
                            ' Whatever calculateArea leaves in cAREA is what gets listed as
                            ' subitem 7 below.
                            calculateArea(rawrii.GetValue(10), "Meter")
                        ElseIf sss = "F" Then
                            m = "Feet"
                            calculateArea(rawrii.GetValue(10), "Feet")
                        ElseIf sss = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii.GetValue(10), "Yard")
                        End If
                    End If
                    ' Added after the branch so it lands at subitem 7, the same position the named
                    ' types use for column 11.
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(rawrii.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii.GetValue(15))
                ' Only table 1 guards this add. If it fails, 0 is listed in place of tno.
                Try
                    ListView2.Items(irec).SubItems.Add(tno)
                Catch ex As Exception
                    ListView2.Items(irec).SubItems.Add(0)
                End Try
                TextBox4.Text = rawrii.GetValue(15)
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
                myli.Close()
            End While
            ' The finishing reader is closed so the next table's queries can use con.
            rawrii.Close()
            End Using
            ' Leaving through Exit Function returns Nothing, which reads as False when converted
            ' to Boolean. Only the end of the function returns True.
            If d <> 0 Then
                ' cAREA is cleared on every exit after a search, so the next call does not start
                ' with this carpet's area.
                cAREA = Nothing
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        'TABLENAME 1 end

        'TABLENAME 2 start
        Try
            d = 0
            sv = ""
            c = False
            Dim nsr2 As String
            nsr2 = "select * from finishingtype where tablename= 2 "
            Dim cmdnsr2 As MySqlCommand
            cmdnsr2 = New MySqlCommand(nsr2, con)
            Dim monu2 As MySqlDataReader = cmdnsr2.ExecuteReader
            While monu2.Read = True
                sv = monu2.GetValue(0)
            End While
            monu2.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing2 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing2 where instock=1 and baleno=@baleno"
            End If
            Dim rawlii As New MySqlCommand(h, con)
            rawlii.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawriii As MySqlDataReader = rawlii.ExecuteReader
            While rawriii.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawlii = New MySqlCommand(h, con1)
                rawlii.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myly As MySqlDataReader = rawlii.ExecuteReader
                While myly.Read = True
                    c = True
                    tno = myly.GetValue(12)
                    Exit While
                End While
                If c = False Then
                    myly.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawlii = New MySqlCommand(h, con1)
                    rawlii.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myly = rawlii.ExecuteReader
                    While myly.Read = True
                        c = True
                        tno = myly.GetValue(12)
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myly.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawriii.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawriii.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawriii.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myly.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myly.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myly.GetValue(5))

                ' This table has no THOKAI or REPAIR branch, so those types take the area branch
                ' here, unlike tables 1 and 3 to 10.
                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawriii.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawriii.GetValue(11))
                    TextBox6.Text = rawriii.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawriii.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawriii.GetValue(11))
                    TextBox6.Text = rawriii.GetString(11)
                Else
                    Dim size10 As String = rawriii.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        ' The unit is compared here without trimming.
                        If rawriii.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawriii.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawriii.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else
                        If Trim(rawriii.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawriii.GetValue(10), "Meter")
                        ElseIf Trim(rawriii.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawriii.GetValue(10), "Feet")
                        ElseIf Trim(rawriii.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawriii.GetValue(10), "Yard")
                        ElseIf rawriii.GetValue(4) = "Y " Then
                            m = "Yard"
                            calculateArea(rawriii.GetValue(10), "Yard")
                        End If
                    End If

                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(rawriii.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawriii.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawriii.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawriii.GetValue(15))
                ' This add is not guarded as in table 1. Tables 3 to 10 do not add tno at all, so
                ' their rows have one subitem fewer.
                ListView2.Items(irec).SubItems.Add(tno)

                TextBox4.Text = rawriii.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myly.Close()
            End While
            rawriii.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        'TABLENAME 2 end

        'TABLENAME 3 start
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        Try
            d = 0
            sv = ""
            c = False
            Dim nsr As String
            nsr = "select * from finishingtype where tablename= 3 "
            Dim cmdnsr As MySqlCommand
            cmdnsr = New MySqlCommand(nsr, con)
            Dim monu3 As MySqlDataReader = cmdnsr.ExecuteReader
            While monu3.Read = True
                sv = monu3.GetValue(0)
            End While
            monu3.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing3 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing3 where instock=1 and baleno=@baleno"
            End If

            Dim rawli1 As New MySqlCommand(h, con)
            rawli1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii1 As MySqlDataReader = rawli1.ExecuteReader
            While rawrii1.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli1 = New MySqlCommand(h, con1)
                rawli1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli1 As MySqlDataReader = rawli1.ExecuteReader
                ' Tables 3 to 10 do not read tno from stock; only c is set.
                While myli1.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli1.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli1 = New MySqlCommand(h, con1)
                    rawli1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli1 = rawli1.ExecuteReader
                    While myli1.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli1.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii1.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli1.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli1.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli1.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(11))
                    TextBox6.Text = rawrii1.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(11))
                    TextBox6.Text = rawrii1.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(11))
                    TextBox6.Text = rawrii1.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(11))
                    TextBox6.Text = rawrii1.GetString(11)
                Else
                    Dim size10 As String = rawrii1.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10
                    sss = ""
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        sss = rawrii1.GetValue(4)
                        sss = Trim(sss)
                        If sss = "M" Then
                            m = "Meter"
                        ElseIf sss = "F" Then
                            m = "Feet"
                        ElseIf sss = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        sss = rawrii1.GetValue(4)
                        sss = Trim(sss)
                        If sss = "M" Then
                            m = "Meter"
                            calculateArea(rawrii1.GetValue(10), "Meter")
                        ElseIf sss = "F" Then
                            m = "Feet"
                            calculateArea(rawrii1.GetValue(10), "Feet")
                        ElseIf sss = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii1.GetValue(10), "Yard")
                        End If
                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii1.GetValue(15))

                TextBox4.Text = rawrii1.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli1.Close()
            End While
            rawrii1.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 3 end

        'TABLENAME 4 start

        Try
            d = 0
            sv = ""
            c = False
            Dim nsr4 As String
            nsr4 = "select * from finishingtype where tablename= 4 "
            Dim cmdnsr4 As MySqlCommand
            cmdnsr4 = New MySqlCommand(nsr4, con)
            Dim monu4 As MySqlDataReader = cmdnsr4.ExecuteReader
            While monu4.Read = True
                sv = monu4.GetValue(0)
            End While
            monu4.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing4 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing4 where instock=1 and baleno=@baleno"
            End If

            Dim rawli2 As New MySqlCommand(h, con)
            rawli2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii2 As MySqlDataReader = rawli2.ExecuteReader
            While rawrii2.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli2 = New MySqlCommand(h, con1)
                rawli2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli2 As MySqlDataReader = rawli2.ExecuteReader
                While myli2.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli2.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli2 = New MySqlCommand(h, con1)
                    rawli2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli2 = rawli2.ExecuteReader
                    While myli2.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli2.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii2.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli2.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli2.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli2.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(11))
                    TextBox6.Text = rawrii2.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(11))
                    TextBox6.Text = rawrii2.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(11))
                    TextBox6.Text = rawrii2.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(11))
                    TextBox6.Text = rawrii2.GetString(11)
                Else
                    Dim size10 As String = rawrii2.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii2.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii2.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii2.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        ' Tables 4 to 10 trim the unit here, so a unit stored with trailing spaces
                        ' still matches M, F or Y.
                        If Trim(rawrii2.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii2.GetValue(10), "Meter")
                        ElseIf Trim(rawrii2.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii2.GetValue(10), "Feet")
                        ElseIf Trim(rawrii2.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii2.GetValue(10), "Yard")
                        End If
                    End If

                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii2.GetValue(15))

                TextBox4.Text = rawrii2.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli2.Close()
            End While
            rawrii2.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 4 end

        'TABLENAME 5 start

        Try
            d = 0
            sv = ""
            c = False
            Dim nsr5 As String
            nsr5 = "select * from finishingtype where tablename= 5 "
            Dim cmdnsr5 As MySqlCommand
            cmdnsr5 = New MySqlCommand(nsr5, con)
            Dim monu5 As MySqlDataReader = cmdnsr5.ExecuteReader
            While monu5.Read = True
                sv = monu5.GetValue(0)
            End While
            monu5.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing5 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing5 where instock=1 and baleno=@baleno"
            End If

            Dim rawli3 As New MySqlCommand(h, con)
            rawli3.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii3 As MySqlDataReader = rawli3.ExecuteReader
            While rawrii3.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli3 = New MySqlCommand(h, con1)
                rawli3.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli3 As MySqlDataReader = rawli3.ExecuteReader
                While myli3.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli3.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli3 = New MySqlCommand(h, con1)
                    rawli3.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli3 = rawli3.ExecuteReader
                    While myli3.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli3.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii3.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli3.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli3.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli3.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(11))
                    TextBox6.Text = rawrii3.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(11))
                    TextBox6.Text = rawrii3.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(11))
                    TextBox6.Text = rawrii3.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(11))
                    TextBox6.Text = rawrii3.GetString(11)
                Else
                    Dim size10 As String = rawrii3.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10
                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii3.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii3.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii3.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        If Trim(rawrii3.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii3.GetValue(10), "Meter")
                        ElseIf Trim(rawrii3.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii3.GetValue(10), "Feet")
                        ElseIf Trim(rawrii3.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii3.GetValue(10), "Yard")
                        End If
                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii3.GetValue(15))

                TextBox4.Text = rawrii3.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli3.Close()
            End While
            rawrii3.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 5 end

        'TABLENAME 6 start
        Try
            d = 0
            sv = ""
            c = False
            Dim nsr6 As String
            nsr6 = "select * from finishingtype where tablename= 6 "
            Dim cmdnsr6 As MySqlCommand
            cmdnsr6 = New MySqlCommand(nsr6, con)
            Dim monu6 As MySqlDataReader = cmdnsr6.ExecuteReader
            While monu6.Read = True
                sv = monu6.GetValue(0)
            End While
            monu6.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing6 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing6 where instock=1 and baleno=@baleno"
            End If

            Dim rawli4 As New MySqlCommand(h, con)
            rawli4.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii4 As MySqlDataReader = rawli4.ExecuteReader
            While rawrii4.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli4 = New MySqlCommand(h, con1)
                rawli4.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli4 As MySqlDataReader = rawli4.ExecuteReader
                While myli4.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli4.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli4 = New MySqlCommand(h, con1)
                    rawli4.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli4 = rawli4.ExecuteReader
                    While myli4.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli4.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii4.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli4.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli4.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli4.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(11))
                    TextBox6.Text = rawrii4.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(11))
                    TextBox6.Text = rawrii4.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(11))
                    TextBox6.Text = rawrii4.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(11))
                    TextBox6.Text = rawrii4.GetString(11)
                Else
                    Dim size10 As String = rawrii4.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii4.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii4.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii4.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If
                    Else
                        If Trim(rawrii4.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii4.GetValue(10), "Meter")
                        ElseIf Trim(rawrii4.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii4.GetValue(10), "Feet")
                        ElseIf Trim(rawrii4.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii4.GetValue(10), "Yard")
                        End If
                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii4.GetValue(15))

                TextBox4.Text = rawrii4.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli4.Close()
            End While
            rawrii4.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 6 end

        'TABLENAME 7 start

        Try
            d = 0
            sv = ""
            c = False
            Dim nsr7 As String
            nsr7 = "select * from finishingtype where tablename= 7 "
            Dim cmdnsr7 As MySqlCommand
            cmdnsr7 = New MySqlCommand(nsr7, con)
            Dim monu7 As MySqlDataReader = cmdnsr7.ExecuteReader
            While monu7.Read = True
                sv = monu7.GetValue(0)
            End While
            monu7.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing7 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing7 where instock=1 and baleno=@baleno"
            End If

            Dim rawli5 As New MySqlCommand(h, con)
            rawli5.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii5 As MySqlDataReader = rawli5.ExecuteReader
            While rawrii5.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli5 = New MySqlCommand(h, con1)
                rawli5.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli5 As MySqlDataReader = rawli5.ExecuteReader
                While myli5.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli5.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli5 = New MySqlCommand(h, con1)
                    rawli5.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli5 = rawli5.ExecuteReader
                    While myli5.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli5.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii5.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli5.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli5.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli5.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(11))
                    TextBox6.Text = rawrii5.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(11))
                    TextBox6.Text = rawrii5.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(11))
                    TextBox6.Text = rawrii5.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(11))
                    TextBox6.Text = rawrii5.GetString(11)
                Else
                    Dim size10 As String = rawrii5.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii5.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii5.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii5.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        If Trim(rawrii5.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii5.GetValue(10), "Meter")
                        ElseIf Trim(rawrii5.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii5.GetValue(10), "Feet")
                        ElseIf Trim(rawrii5.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii5.GetValue(10), "Yard")
                        End If

                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)
                End If
                ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii5.GetValue(15))

                TextBox4.Text = rawrii5.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli5.Close()
            End While
            rawrii5.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 7 end

        'TABLENAME 8 start

        Try
            d = 0
            sv = ""
            c = False
            Dim nsr8 As String
            nsr8 = "select * from finishingtype where tablename= 8 "
            Dim cmdnsr8 As MySqlCommand
            cmdnsr8 = New MySqlCommand(nsr8, con)
            Dim monu8 As MySqlDataReader = cmdnsr8.ExecuteReader
            While monu8.Read = True
                sv = monu8.GetValue(0)
            End While
            monu8.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing8 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing8 where instock=1 and baleno=@baleno"
            End If

            Dim rawli6 As New MySqlCommand(h, con)
            rawli6.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii6 As MySqlDataReader = rawli6.ExecuteReader
            While rawrii6.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli6 = New MySqlCommand(h, con1)
                rawli6.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli6 As MySqlDataReader = rawli6.ExecuteReader
                While myli6.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli6.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli6 = New MySqlCommand(h, con1)
                    rawli6.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli6 = rawli6.ExecuteReader
                    While myli6.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli6.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii6.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli6.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli6.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli6.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(11))
                    TextBox6.Text = rawrii6.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(11))
                    TextBox6.Text = rawrii6.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(11))
                    TextBox6.Text = rawrii6.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(11))
                    TextBox6.Text = rawrii6.GetString(11)
                Else
                    Dim size10 As String = rawrii6.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii6.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii6.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii6.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        If Trim(rawrii6.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii6.GetValue(10), "Meter")
                        ElseIf Trim(rawrii6.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii6.GetValue(10), "Feet")
                        ElseIf Trim(rawrii6.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii6.GetValue(10), "Yard")
                        End If
                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii6.GetValue(15))

                TextBox4.Text = rawrii6.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli6.Close()
            End While
            rawrii6.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        If d <> 0 Then
            cAREA = Nothing
            Exit Function
        End If
        'TABLENAME 8 end

        'TABLENAME 9 start

        Try
            d = 0
            sv = ""
            c = False
            Dim nsr9 As String
            nsr9 = "select * from finishingtype where tablename= 9 "
            Dim cmdnsr9 As MySqlCommand
            cmdnsr9 = New MySqlCommand(nsr9, con)
            Dim monu9 As MySqlDataReader = cmdnsr9.ExecuteReader
            While monu9.Read = True
                sv = monu9.GetValue(0)
            End While
            monu9.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing9 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing9 where instock=1 and baleno=@baleno"
            End If

            Dim rawli7 As New MySqlCommand(h, con)
            rawli7.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii7 As MySqlDataReader = rawli7.ExecuteReader
            While rawrii7.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli7 = New MySqlCommand(h, con1)
                rawli7.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli7 As MySqlDataReader = rawli7.ExecuteReader
                While myli7.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli7.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli7 = New MySqlCommand(h, con1)
                    rawli7.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli7 = rawli7.ExecuteReader
                    While myli7.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli7.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii7.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli7.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli7.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli7.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(11))
                    TextBox6.Text = rawrii7.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(11))
                    TextBox6.Text = rawrii7.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(11))
                    TextBox6.Text = rawrii7.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(11))
                    TextBox6.Text = rawrii7.GetString(11)
                Else
                    Dim size10 As String = rawrii7.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii7.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii7.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii7.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        If Trim(rawrii7.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii7.GetValue(10), "Meter")
                        ElseIf Trim(rawrii7.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii7.GetValue(10), "Feet")
                        ElseIf Trim(rawrii7.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii7.GetValue(10), "Yard")
                        End If
                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii7.GetValue(15))

                TextBox4.Text = rawrii7.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli7.Close()
            End While
            rawrii7.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try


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
            sv = ""
            c = False
            Dim nsr10 As String
            nsr10 = "select * from finishingtype where tablename= 10 "
            Dim cmdnsr10 As MySqlCommand
            cmdnsr10 = New MySqlCommand(nsr10, con)
            Dim monu10 As MySqlDataReader = cmdnsr10.ExecuteReader
            While monu10.Read = True
                sv = monu10.GetValue(0)
            End While
            monu10.Close()


            If CheckBox5.Checked = True Then
                h = "select * from finishing10 where instock=0 and baleno=@baleno"
            Else
                h = "select * from finishing10 where instock=1 and baleno=@baleno"
            End If

            Dim rawli10 As New MySqlCommand(h, con)
            rawli10.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Using rawrii10 As MySqlDataReader = rawli10.ExecuteReader
            While rawrii10.Read = True
                con1.Close()
                con1.Open()
                h = ("select * from rawstock where baleno=@baleno")
                rawli10 = New MySqlCommand(h, con1)
                rawli10.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim myli10 As MySqlDataReader = rawli10.ExecuteReader
                While myli10.Read = True
                    c = True
                    Exit While
                End While
                If c = False Then
                    myli10.Close()
                    'stock start
                    h = ("select * from finishedstock where baleno=@baleno")

                    rawli10 = New MySqlCommand(h, con1)
                    rawli10.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    myli10 = rawli10.ExecuteReader
                    While myli10.Read = True
                        c = True
                        Exit While
                    End While
                End If
                '   stock end
                'read  rows-----------------------------

                If c = False Then
                    myli10.Close()
                    Continue While
                End If
                ListView2.Items.Add(rawrii10.GetValue(2))
                ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(0))
                ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(1))
                ListView2.Items(irec).SubItems.Add(myli10.GetValue(2))
                ListView2.Items(irec).SubItems.Add(myli10.GetValue(3))
                ListView2.Items(irec).SubItems.Add(myli10.GetValue(5))

                If sv = "BINDING" Then
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(11))
                    TextBox6.Text = rawrii10.GetString(11)
                ElseIf sv = "KHATTI" Or sv = "CHARA" Or sv = "CHUNAN" Then
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(11))
                    TextBox6.Text = rawrii10.GetString(11)
                ElseIf sv = "THOKAI" Then
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(11))
                    TextBox6.Text = rawrii10.GetString(11)
                ElseIf sv = "REPAIR" Then
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(10))
                    ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(11))
                    TextBox6.Text = rawrii10.GetString(11)
                Else
                    Dim size10 As String = rawrii10.GetValue(10).ToString()
                    ListView2.Items(irec).SubItems.Add(size10)
                    TextBox6.Text = size10

                    If size10 = Nothing Or size10 = "--" Or size10 = "" Then
                        ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"
                        If rawrii10.GetValue(4) = "M" Then
                            m = "Meter"
                        ElseIf rawrii10.GetValue(4) = "F" Then
                            m = "Feet"
                        ElseIf rawrii10.GetValue(4) = "Y" Then
                            m = "Yard"
                        End If

                    Else

                        If Trim(rawrii10.GetValue(4)) = "M" Then
                            m = "Meter"
                            calculateArea(rawrii10.GetValue(10), "Meter")
                        ElseIf Trim(rawrii10.GetValue(4)) = "F" Then
                            m = "Feet"
                            calculateArea(rawrii10.GetValue(10), "Feet")
                        ElseIf Trim(rawrii10.GetValue(4)) = "Y" Then
                            m = "Yard"
                            calculateArea(rawrii10.GetValue(10), "Yard")
                        End If
                    End If
                    ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(5))
                ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(4))
                ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(12))
                ListView2.Items(irec).SubItems.Add(sv)
                ListView2.Items(irec).SubItems.Add(rawrii10.GetValue(15))

                TextBox4.Text = rawrii10.GetValue(15)
                TextBox2.Text = ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                'read  rows end--------------------------
                d = d + 1
                irec = irec + 1
                myli10.Close()
            End While
            rawrii10.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

        'TABLENAME 10 end
        cAREA = Nothing
        ' True is returned both when table 10 matched and when no table held the bale, so the
        ' result does not tell those two apart.
        Return True
    End Function

End Class
