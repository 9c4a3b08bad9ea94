' Fills a report grid for the filters cmbid and cmbOrderSheetNo and the range Datfrom to Datto,
' using two routines: lod_weav_data3 lists issue orders in ListView4, and lod_weav_data lists
' received work in ListView2. Each routine first gathers the distinct dates that match the
' filters, keeps those inside the range and sorts them with CheckGreaterMonth. It then loads the
' rows for each date from the connection con. For each row it runs lookups on the second
' connection con1, which it opens and closes per lookup, to fill quality, design, rates, amounts
' and the contractor address. Area comes from calculateArea, which leaves its result in the shared
' field cAREA, so cAREA must be read right after each call.
Imports MySql.Data.MySqlClient

Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only ListView4, with one row per issueorder record whose date passes the range test,
    ''' ordered by date; material quantities, weaving rate and gross amount are filled in afterwards
    ''' from other tables.
    ''' </summary>
    Function lod_weav_data3()

        ' JobWork Data Loading In Purchase Info Listview

        Dim lod_cmd As MySqlCommand
        Dim lod_rd As MySqlDataReader
        Dim lod_query As String
        Dim lstd As List(Of String) = New List(Of String)
        Dim i As Integer
        Dim j As Integer
        ' All four grids are cleared and only ListView4 is left visible, so rows from an earlier
        ' load never mix with this one.
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView4.Items.Clear()
        ListView1.Visible = False
        ListView2.Visible = False
        ListView3.Visible = False
        ListView4.Visible = True

        Dim msurq As MySqlDataReader
        Dim msur As MySqlCommand
        Dim area As String
        area = ""
        msur = New MySqlCommand
        ' Picks one of four query shapes by which filter boxes are empty; when a box is empty,
        ' that column is not filtered at all.
        If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
            lod_query = "select distinct(dat) from issueorder"
        ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
            lod_query = "select distinct(dat) from issueorder where id=@id"
        ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
            lod_query = "select distinct(dat) from issueorder where osno=@osno"
        ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
            lod_query = "select distinct(dat) from issueorder where osno=@osno and id=@id "
        End If
        lod_cmd = New MySqlCommand(lod_query, con)
        ' Both parameters are bound every time, whichever shape was chosen, so one setup serves
        ' all four queries.
        lod_cmd.Parameters.AddWithValue("@id", cmbid.Text)
        lod_cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        lod_rd = lod_cmd.ExecuteReader

        While lod_rd.Read
            ' A date is kept only when CheckGreaterMonth holds both for (Datfrom, date) and for
            ' (date, Datto).
            If CheckGreaterMonth(Datfrom.Text, lod_rd.GetValue(0)) And _
                CheckGreaterMonth(lod_rd.GetValue(0), Datto.Text) Then
                lstd.Add(lod_rd.GetString(0))
            End If
        End While
        lod_rd.Close()
        ' A bubble sort that swaps neighbours whenever CheckGreaterMonth(earlier, later) is false,
        ' so the dates end in the same order the range test uses, with Datfrom on the left; i and
        ' j are borrowed as loop counters here.
        For i = 1 To lstd.Count - 1
            For j = 1 To lstd.Count - i
                If CheckGreaterMonth(lstd(j - 1), lstd(j)) Then
                Else
                    Dim ch As String = lstd(j)
                    lstd(j) = lstd(j - 1)
                    lstd(j - 1) = ch
                End If
            Next
        Next

        ' j is reset because the sort reused it; from here on it is the running row index in
        ' ListView4 across all dates.
        i = 0
        j = 0

        ' One query per sorted date, with the same filter choice as above, so rows are grouped by
        ' date in sorted order.
        For r As Integer = 0 To lstd.Count - 1
            If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                lod_query = "select * from issueorder where dat=@dat"

            ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                lod_query = "select * from issueorder where id=@id and dat=@dat"

            ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                lod_query = "select * from issueorder where osno=@osno and dat=@dat"

            ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                lod_query = "select * from issueorder where osno=@osno and id=@id and dat=@dat"

            End If

            Dim ttamt As Decimal = 0
            Dim nqty As Integer = 0

            lod_cmd = New MySqlCommand(lod_query, con)
            lod_cmd.Parameters.AddWithValue("@id", cmbid.Text)
            lod_cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
            lod_cmd.Parameters.AddWithValue("@dat", lstd(r))
            lod_rd = lod_cmd.ExecuteReader

            ' Each record adds one row; later steps reach its cells by position, so the order of
            ' the Add calls sets the column layout.
            While lod_rd.Read
                Dim dis As Decimal = 0.0
                Dim weavingrate As Decimal = 0.0
                Dim damt As Decimal = 0.0
                Dim ttdamt As Decimal = 0.0


                ' Cells by SubItems index: 0 record column 2, 1 id (record column 0), 2 street, 3
                ' slip number (record column 5), 4 record column 7, 5 quality, 6 design and color,
                ' 7 size, 8 zero, 9 quantity, 10 area times quantity, 11 to 15 material
                ' quantities, 16 rate, 17 amount.
                ListView4.Items.Add(lod_rd.GetString(2))
                ListView4.Items(j).SubItems.Add(lod_rd.GetString(0))
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add(lod_rd.GetString(5))
                ListView4.Items(j).SubItems.Add(lod_rd.GetString(7))
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add(lod_rd.GetString(10))
                ListView4.Items(j).SubItems.Add(ttdamt)

                ' The quantity is read before the unit test because the area cell below multiplies
                ' by it.
                nqty = lod_rd.GetValue(3)
                ListView4.Items(j).SubItems.Add(nqty)

                ' The unit letter in record column 6 chooses the calculateArea unit; any letter
                ' other than M, Y or F is treated as feet.
                If lod_rd.GetString(6) = "M" Then
                    calculateArea(lod_rd.GetString(10), "Meter")
                ElseIf lod_rd.GetString(6) = "Y" Then
                    calculateArea(lod_rd.GetString(10), "Yard")
                ElseIf lod_rd.GetString(6) = "F" Then
                    calculateArea(lod_rd.GetString(10), "Feet")
                Else
                    calculateArea(lod_rd.GetString(10), "Feet")
                End If

                ' cAREA is rounded to two decimals and kept as text; later multiplications convert
                ' it back, so for example cAREA 2.456 becomes "2.46", and with nqty 3 the area
                ' cell shows 7.38.
                area = Format(cAREA, "0.00")

                ListView4.Items(j).SubItems.Add(area * nqty)

                ' Five zero cells hold the material quantities, which the issuedmaterial lookup
                ' overwrites by type.
                ListView4.Items(j).SubItems.Add("0.00")
                ListView4.Items(j).SubItems.Add("0.00")
                ListView4.Items(j).SubItems.Add("0.00")
                ListView4.Items(j).SubItems.Add("0.00")
                ListView4.Items(j).SubItems.Add("0.00")
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add("")
                ' weavingrate is still zero here, so SubItems(18) starts as "0.00" and is blanked
                ' later on success.
                ListView4.Items(j).SubItems.Add(Format(weavingrate, "0.00"))

                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add("")
                ListView4.Items(j).SubItems.Add("")

                Dim mtyp As String = ""

                Try
                    ' con1 is opened for each row because lod_rd keeps con busy, and MySQL allows
                    ' only one open reader per connection.
                    con1.Open()
                    lod_query = "select * from isudetails where osno=@osno and wf=@wf order by ph"
                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@osno", lod_rd.GetString(1))
                    msur.Parameters.AddWithValue("@wf", lod_rd.GetString(4))
                    msurq = msur.ExecuteReader
                    ' Only the first isudetails row, the lowest ph, sets the quality and the
                    ' design and color text.
                    While msurq.Read
                        ListView4.Items(j).SubItems(5).Text = msurq.GetString(3)
                        ListView4.Items(j).SubItems(6).Text = msurq.GetString(4) & " - " & msurq.GetString(5)
                        Exit While
                    End While
                    msurq.Close()
                    Dim kt As String
                    Dim tana As String
                    Dim sil As String
                    Dim coot As String
                    lod_query = "select * from issuedmaterial where slipno=@slipno and id=@id"
                    msur = New MySqlCommand(lod_query, con1)
                    ' The slip number and id are read back from the row's cells 3 and 1, so the
                    ' column layout must stay in step with these lookups.
                    msur.Parameters.AddWithValue("@slipno", ListView4.Items(j).SubItems(3).Text)
                    msur.Parameters.AddWithValue("@id", ListView4.Items(j).SubItems(1).Text)
                    msurq = msur.ExecuteReader
                    While msurq.Read
                        mtyp = ""
                        mtyp = msurq.GetString(5)

                        ' Each material type goes to a fixed cell: KATI or WOOL to 11, THARRI or
                        ' THURRY to 12, TANA to 13, SILK to 14, COTTAN or SOOT to 15; other types
                        ' are ignored, and a later row of the same type overwrites an earlier one.
                        If mtyp Like "KATI" Or mtyp Like "WOOL" Then
                            ListView4.Items(j).SubItems(11).Text = msurq.GetString(7)
                            kt = ListView4.Items(j).SubItems(11).Text

                        ElseIf mtyp Like "THARRI" Or mtyp Like "THURRY" Then
                            ListView4.Items(j).SubItems(12).Text = msurq.GetString(7)

                        ElseIf mtyp Like "TANA" Then
                            ListView4.Items(j).SubItems(13).Text = msurq.GetString(7)

                        ElseIf mtyp Like "SILK" Then
                            ListView4.Items(j).SubItems(14).Text = msurq.GetString(7)
                            sil = ListView4.Items(j).SubItems(14).Text

                        ElseIf mtyp Like "COTTAN" Or mtyp Like "SOOT" Then
                            ListView4.Items(j).SubItems(15).Text = msurq.GetString(7)
                            coot = ListView4.Items(j).SubItems(15).Text

                        End If
                    End While
                    msurq.Close()

                    ' The rate is matched on the quality cell filled just above, so the isudetails
                    ' lookup must run first.
                    lod_query = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and slipno=@slipno and id=@id"

                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@qlty", ListView4.Items(j).SubItems(5).Text)
                    msur.Parameters.AddWithValue("@slipno", ListView4.Items(j).SubItems(3).Text)
                    msur.Parameters.AddWithValue("@id", ListView4.Items(j).SubItems(1).Text)
                    msurq = msur.ExecuteReader
                    ' If several distinct rates come back, the last one read is kept.
                    While msurq.Read
                        ListView4.Items(j).SubItems(16).Text = msurq.GetString(0)

                    End While


                    damt = Format(area * ListView4.Items(j).SubItems(16).Text * nqty - weavingrate - dis, "0.00")

                    dis = 0
                    ' Gross amount is area times quantity times rate, for example 2.46 times 3
                    ' times 50 gives 369.00. If no rate was found, cell 16 stays empty, the
                    ' conversion fails and the catch leaves this cell blank.
                    ListView4.Items(j).SubItems(17).Text &= Format(area * nqty * ListView4.Items(j).SubItems(16).Text, "0.00")
                    ListView4.Items(j).SubItems(18).Text = ""

                    msurq.Close()
                    con1.Close()
                Catch ex As Exception
                    msurq.Close()
                    con1.Close()
                End Try


                ' The contractor's street is placed in cell 2 by matching cid against the id cell;
                ' if several come back, the last one wins.
                Try
                    con1.Open()
                    lod_query = "select distinct(street) from contractor where cid=@cid"
                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@cid", ListView4.Items(j).SubItems(1).Text)
                    msurq = msur.ExecuteReader
                    While msurq.Read
                        ListView4.Items(j).SubItems(2).Text = msurq.GetString(0)

                    End While
                    msurq.Close()
                    con1.Close()
                Catch ex As Exception
                    msurq.Close()
                    con1.Close()
                End Try
                ' j moves on only after all lookups, so every Items(j) call above refers to the
                ' row just added.
                j = j + 1
            End While

            lod_rd.Close()

        Next

    End Function

    ''' <summary>
    ''' Shows only ListView2, with one row per received record whose receive date passes the range
    ''' test, and works out gross, deduction and net amounts from the weaving rate and the record's
    ''' own fields.
    ''' </summary>
    Function lod_weav_data()

        ' Data loading according to Jobwork In Purchase Info Listview

        Dim lod_cmd As MySqlCommand
        Dim lod_rd As MySqlDataReader
        Dim lod_query As String
        Dim lstd As List(Of String) = New List(Of String)
        Dim i As Integer
        Dim j As Integer
        ' Only ListView1 and ListView2 are cleared and switched, so the visibility of ListView3
        ' and ListView4 is left as it was.
        ListView2.Items.Clear()
        ListView1.Items.Clear()
        ListView1.Visible = False
        ListView2.Visible = True

        Dim msurq As MySqlDataReader
        Dim msur As MySqlCommand
        Dim area As String
        area = ""
        msur = New MySqlCommand
        ' Uses the same four-way filter choice as lod_weav_data3, here on the recieved table and
        ' its recdate column.
        If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
            lod_query = "select distinct(recdate) from recieved"
        ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
            lod_query = "select distinct(recdate) from recieved where id=@id"
        ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
            lod_query = "select distinct(recdate) from recieved where osno=@osno"
        ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
            lod_query = "select distinct(recdate) from recieved where osno=@osno and id=@id "
        End If
        lod_cmd = New MySqlCommand(lod_query, con)
        lod_cmd.Parameters.AddWithValue("@id", cmbid.Text)
        lod_cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        lod_rd = lod_cmd.ExecuteReader

        While lod_rd.Read
            If CheckGreaterMonth(Datfrom.Text, lod_rd.GetValue(0)) And _
                CheckGreaterMonth(lod_rd.GetValue(0), Datto.Text) Then
                lstd.Add(lod_rd.GetString(0))
            End If
        End While
        lod_rd.Close()
        ' The same CheckGreaterMonth bubble sort as in lod_weav_data3 puts the receive dates in
        ' order before the rows are loaded.
        For i = 1 To lstd.Count - 1
            For j = 1 To lstd.Count - i
                If CheckGreaterMonth(lstd(j - 1), lstd(j)) Then
                Else
                    Dim ch As String = lstd(j)
                    lstd(j) = lstd(j - 1)
                    lstd(j - 1) = ch
                End If
            Next
        Next

        ' j becomes the running row index in ListView2 after its use in the sort.
        i = 0
        j = 0

        For r As Integer = 0 To lstd.Count - 1

            If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                lod_query = "select * from recieved where recdate=@recdate"

            ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                lod_query = "select * from recieved where id=@id and recdate=@recdate"

            ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                lod_query = "select * from recieved where osno=@osno and recdate=@recdate"

            ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                lod_query = "select * from recieved where osno=@osno and id=@id and recdate=@recdate"
            End If

            Dim nqty As Integer = 0

            lod_cmd = New MySqlCommand(lod_query, con)
            lod_cmd.Parameters.AddWithValue("@id", cmbid.Text)
            lod_cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
            lod_cmd.Parameters.AddWithValue("@recdate", lstd(r))
            lod_rd = lod_cmd.ExecuteReader

            While lod_rd.Read
                Dim dis As Decimal = 0.0
                Dim damt As Decimal = 0.0
                Dim ext_length As Integer = 0
                Dim ext_mtr As Decimal = 0.0
                Dim amo As Decimal = 0.0
                Dim tamt As Decimal = 0.0

                ' Amount (column 8), extra percent (14) and extra length (15) fall back to zero
                ' when they can't be read or converted, for example a null value.
                Try
                    tamt = lod_rd.GetValue(8)
                Catch ex As Exception
                    tamt = 0
                End Try

                Try
                    ext_mtr = lod_rd.GetValue(14)
                Catch ex As Exception
                    ext_mtr = 0
                End Try

                Try
                    ext_length = lod_rd.GetValue(15)
                Catch ex As Exception
                    ext_length = 0
                End Try

                ' Record column 10 is converted to Decimal with no fallback, so a value that isn't
                ' a number stops the load.
                dis = lod_rd.GetString(10)

                ' Cells by SubItems index: 0 record column 12, 1 id, 2 city, 3 slip number (record
                ' column 2), 4 record column 3, 5 quality, 6 design and color, 7 size, 8 record
                ' column 10, 9 quantity, 10 area times quantity, 11 rate, 12 gross, 13 amount, 14
                ' deduction, 15 after deduction, 16 cut, 17 net.
                ListView2.Items.Add(lod_rd.GetString(12))
                ListView2.Items(j).SubItems.Add(lod_rd.GetString(0))
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add(lod_rd.GetString(2))
                ListView2.Items(j).SubItems.Add(lod_rd.GetString(3))
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add(lod_rd.GetString(11))
                ListView2.Items(j).SubItems.Add(dis)

                nqty = lod_rd.GetValue(7)
                ListView2.Items(j).SubItems.Add(nqty)

                ' The unit letter is in record column 13 here, and the size in column 11.
                If lod_rd.GetString(13) = "M" Then
                    calculateArea(lod_rd.GetString(11), "Meter")
                ElseIf lod_rd.GetString(13) = "Y" Then
                    calculateArea(lod_rd.GetString(11), "Yard")
                ElseIf lod_rd.GetString(13) = "F" Then
                    calculateArea(lod_rd.GetString(11), "Feet")
                Else
                    calculateArea(lod_rd.GetString(11), "Feet")
                End If
                ' As in lod_weav_data3, cAREA must be read right after calculateArea, before
                ' another call replaces it.
                area = Format(cAREA, "0.00")

                ListView2.Items(j).SubItems.Add(area * nqty)
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add("")

                ' Rounds the record's amount to two decimals before it is shown and used in the
                ' sums below.
                tamt = Format(tamt, "0.00")
                ListView2.Items(j).SubItems.Add(tamt)

                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add("")
                ListView2.Items(j).SubItems.Add("")

                Dim mtyp As String
                mtyp = ""

                Try
                    con1.Open()
                    lod_query = "select * from isudetails where osno=@osno and wf=@wf"
                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@osno", lod_rd.GetString(1))
                    msur.Parameters.AddWithValue("@wf", lod_rd.GetString(4))
                    msurq = msur.ExecuteReader
                    ' Exit While leaves the reader on the first row, so the three reads after the
                    ' loop take that row's values; with no matching row those reads throw and the
                    ' catch skips the rate and the amounts.
                    While msurq.Read
                        ListView2.Items(j).SubItems(5).Text = msurq.GetString(3)
                        ListView2.Items(j).SubItems(6).Text = msurq.GetString(4) & "/ " & msurq.GetString(5)
                        Exit While
                    End While

                    Dim quality As String = msurq.GetString(3)
                    Dim design As String = msurq.GetString(4)
                    Dim color As String = msurq.GetString(5)

                    msurq.Close()

                    Dim vtamt As Decimal = 0
                    Dim vcamt As Decimal = 0
                    Dim ntotal As Decimal = 0
                    Dim wmtrs As Decimal = 0
                    Dim cuamt As Decimal = 0
                    Dim gtotal As Decimal = 0

                    lod_query = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@quality", quality)
                    msur.Parameters.AddWithValue("@design", design)
                    msur.Parameters.AddWithValue("@color", color)
                    msurq = msur.ExecuteReader
                    While msurq.Read
                        mtyp = ""
                    End While
                    msurq.Close()

                    Dim cutty As Integer = 0

                    ' Unlike lod_weav_data3, the rate is matched on design as well as quality,
                    ' slip number and id; the last distinct rate read wins.
                    lod_query = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and slipno=@slipno and id=@id"
                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@qlty", quality)
                    msur.Parameters.AddWithValue("@design", design)
                    msur.Parameters.AddWithValue("@slipno", ListView2.Items(j).SubItems(3).Text)
                    msur.Parameters.AddWithValue("@id", ListView2.Items(j).SubItems(1).Text)
                    msurq = msur.ExecuteReader

                    While msurq.Read
                        ListView2.Items(j).SubItems(11).Text = msurq.GetString(0)
                    End While
                    ' Deduction is the extra percent of gross less amount. Example: area 2.46,
                    ' quantity 3, rate 50 gives gross 369.00; amount 19 leaves 350, and extra 2
                    ' gives a deduction of 7.00.
                    damt = Format((area * nqty * ListView2.Items(j).SubItems(11).Text - tamt) / 100 * ext_mtr, "0.00")
                    ' After deduction means gross less amount less deduction; in the example 369
                    ' minus 19 minus 7 gives 343.00.
                    amo = Format(area * nqty * ListView2.Items(j).SubItems(11).Text - tamt - damt, "0.00")
                    ' Cut is the extra length percent of the after-deduction amount, stored as a
                    ' whole number; 343 at 5 gives 17.15, kept as 17.
                    cutty = Format((amo / 100) * ext_length, "0.00")


                    ' The cells are written only after all three sums succeed, so a failed
                    ' conversion leaves cells 12 to 17 as blank as when they were added.
                    ListView2.Items(j).SubItems(12).Text = Format(area * nqty * ListView2.Items(j).SubItems(11).Text, "0.00")
                    ListView2.Items(j).SubItems(13).Text = tamt
                    ListView2.Items(j).SubItems(14).Text = damt


                    ListView2.Items(j).SubItems(15).Text = amo
                    ListView2.Items(j).SubItems(16).Text = cutty
                    ' Net is the after-deduction amount less the cut; in the example 343 minus 17
                    ' gives 326.
                    ListView2.Items(j).SubItems(17).Text = amo - cutty

                    msurq.Close()
                    con1.Close()
                Catch ex As Exception
                    msurq.Close()
                    con1.Close()
                End Try

                ' This is the same contractor lookup as in lod_weav_data3, except that it takes
                ' the city rather than the street.
                Try
                    con1.Open()
                    lod_query = "select distinct(city) from contractor where cid=@cid"
                    msur = New MySqlCommand(lod_query, con1)
                    msur.Parameters.AddWithValue("@cid", ListView2.Items(j).SubItems(1).Text)
                    msurq = msur.ExecuteReader
                    While msurq.Read
                        ListView2.Items(j).SubItems(2).Text = msurq.GetString(0)

                    End While
                    msurq.Close()
                    con1.Close()
                Catch ex As Exception
                    msurq.Close()
                    con1.Close()
                End Try
                ' Each row is counted only after its lookups, which keeps Items(j) pointing at the
                ' newest row.
                j = j + 1
            End While

            lod_rd.Close()

        Next

    End Function


End Class
