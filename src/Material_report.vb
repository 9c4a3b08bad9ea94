' Builds a material movement report in ListView3 from the issuedmaterial, creditmaterial and
' purchasematerial tables, and can copy that report into an Excel template. When the form loads,
' the id, order number and slip number combo boxes are filled from issued rows, and choosing an id
' narrows the slip list to that id. The show button picks a report builder according to which
' combo boxes hold text. Each builder clears the list, adds one section of rows per table it
' reads, and ends each section with a light blue "Total." row. Every row gets the same nine-cell
' layout, with issued quantity in the fifth cell and credited or purchased quantity in the sixth,
' and the Excel export copies those cells column for column. All queries share the connection con,
' so each reader is closed before the next command executes.
Imports MySql.Data.MySqlClient

Public Class Material_report
    ''' <summary>
    ''' Routing by which boxes are filled: id alone goes to by_id; slip alone goes to by_slpno; id
    ''' and slip with an empty order number also go to by_slpno, which filters by slip only. Every
    ''' other mix falls to by_date, which looks only at the two date boxes. That includes all three
    ''' boxes empty and any case where an order number is entered.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If cmbid.Text <> "" And cmbslp.Text = "" And cmbodrno.Text = "" Then
            by_id()
        ElseIf cmbid.Text = "" And cmbslp.Text <> "" And cmbodrno.Text = "" Then
            by_slpno()
        ElseIf cmbid.Text <> "" And cmbslp.Text <> "" And cmbodrno.Text = "" Then
            by_slpno()
        Else
            by_date()
        End If
    End Sub

    ''' <summary>
    ''' Lists issued, credited and purchased rows whose dates pass the Datfrom/Datto test, grouped
    ''' date by date, with one total row after each of the three sections. For each table it first
    ''' collects the distinct dates in range and orders them, then runs one query per date. ListView
    ''' row indexes are tracked by h across all three sections.
    ''' </summary>
    Public Function by_date()
        ListView3.Items.Clear()
        ' Holds the in-range distinct dates of the table being processed. It is cleared and
        ' refilled for each of the three sections.
        Dim datlist As New List(Of String)
        Dim check_validity_of_date As Boolean
        Dim cmd As MySqlCommand
        Dim query As String
        query = "select distinct(dat) from issuedmaterial"
        cmd = New MySqlCommand(query, con)
        Dim rd As MySqlDataReader
        rd = cmd.ExecuteReader
        While rd.Read
            ' A date is kept only when CheckGreaterMonth returns True both for (Datfrom text,
            ' date) and for (date, Datto text). VB's And evaluates both calls every time.
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text)
            If check_validity_of_date = True Then
                datlist.Add(rd.GetString(0))
            End If
        End While
        ' MySql.Data allows only one open reader per connection, so this reader must be closed
        ' before the per-date queries below run on con.
        rd.Close()
        ' Bubble sort driven by CheckGreaterMonth: a neighbouring pair is swapped whenever
        ' CheckGreaterMonth(earlier, later) is False. With three dates, pass k=1 compares
        ' positions 0-1 and 1-2, and pass k=2 compares only 0-1. With zero or one date, neither
        ' loop runs.
        For k As Integer = 1 To (datlist.Count - 1)
            For j As Integer = 1 To (datlist.Count - k)
                check_validity_of_date = CheckGreaterMonth(datlist(j - 1), datlist(j))
                ' The Then branch is empty on purpose: when the check holds, the pair is already
                ' in order and stays put.
                If check_validity_of_date = True Then

                Else
                    Dim str1 As String = datlist(j)
                    datlist(j) = datlist(j - 1)
                    datlist(j - 1) = str1
                End If
            Next
        Next
        ' h is the index of the next ListView row. The list was cleared at the start and h rises
        ' by one for every Items.Add, so Items(h) is always the row just added.
        Dim h As Integer = 0
        Dim i As Integer = 0
        Dim it As Integer = 0
        Dim totq As Decimal = 0.0
        ' totallr sums only purchase quantities. It is not reset with totq because it is used in
        ' just the last section.
        Dim totallr As Decimal = 0
        For i = 0 To datlist.Count - 1
            ' Fetches every issued row for one date. Dates are visited in the sorted order, so
            ' rows appear grouped by date.
            query = "select * from issuedmaterial where dat=@dat"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@dat", datlist(i))
            Dim rd10 As MySqlDataReader
            rd10 = cmd.ExecuteReader()
            While rd10.Read()
                ' The same range test is applied to column 4 of each row, which is the column
                ' shown as the date cell.
                check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd10.GetValue(4)) And CheckGreaterMonth(rd10.GetValue(4), Datto.Text)
                If check_validity_of_date = True Then
                    ListView3.Items.Add(rd10.GetString(3))
                    ListView3.Items(h).SubItems.Add(rd10.GetString(4))
                    ' The third cell joins column 5 and column 8 with " / " between them.
                    ListView3.Items(h).SubItems.Add(rd10.GetString(5) & " / " & rd10.GetString(8))
                    ListView3.Items(h).SubItems.Add(rd10.GetString(6))
                    ListView3.Items(h).SubItems.Add(rd10.GetString(7))
                    ' The credited-quantity cell is filled with "0.00" so that issued and credited
                    ' quantities stay in separate columns.
                    ListView3.Items(h).SubItems.Add("0.00")
                    ListView3.Items(h).SubItems.Add(rd10.GetString(1))
                    ListView3.Items(h).SubItems.Add(rd10.GetString(0))
                    ListView3.Items(h).SubItems.Add(rd10.GetString(2))

                    it += 1
                    ' GetString returns text, and VB converts it to Decimal for the addition. A
                    ' value that is not numeric throws here and stops the report.
                    totq += rd10.GetString(7)
                    h = h + 1
                End If

            End While
            rd10.Close()


        Next
        ' Because h equals the number of rows added so far, this "Total." row lands at index h.
        ' For example, three matching rows give indexes 0 to 2, and the total row goes at 3.
        ListView3.Items.Add("Total.")
        ListView3.Items(h).BackColor = Color.LightSkyBlue
        ListView3.Items(h).SubItems.Add(it & "  Items")
        ListView3.Items(h).SubItems.Add("Issued Materials")
        ListView3.Items(h).SubItems.Add("")
        ' The issued total sits in the fifth cell, under the issued quantities.
        ListView3.Items(h).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")


        ' Moves h past the total row so the credit section starts on a fresh index. In the example
        ' above, it becomes 4.
        h = h + 1
        it = 0 : totq = 0.0
        datlist.Clear()

        ' Credit section: it uses the same collect, sort and per-date steps as the issued section,
        ' but reads creditmaterial, whose date is in column 2.
        query = "select distinct(dat) from creditmaterial"
        cmd = New MySqlCommand(query, con)

        rd = cmd.ExecuteReader

        While rd.Read

            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text)
            If check_validity_of_date = True Then
                datlist.Add(rd.GetString(0))
            End If
        End While
        rd.Close()
        ' For sorting the date
        For k As Integer = 1 To (datlist.Count - 1)
            For j As Integer = 1 To (datlist.Count - k)
                check_validity_of_date = CheckGreaterMonth(datlist(j - 1), datlist(j))
                If check_validity_of_date = True Then

                Else
                    Dim str1 As String = datlist(j)
                    datlist(j) = datlist(j - 1)
                    datlist(j - 1) = str1
                End If
            Next
        Next
        Dim rd2 As MySqlDataReader
        For i = 0 To datlist.Count - 1
            query = "select * from creditmaterial where dat=@dat"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@dat", datlist(i))
            rd2 = cmd.ExecuteReader()
            While rd2.Read()
                check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd2.GetValue(2)) And CheckGreaterMonth(rd2.GetValue(2), Datto.Text)
                If check_validity_of_date = True Then
                    ' Credit rows use column 8 as the first cell and column 2 as the date cell.
                    ListView3.Items.Add(rd2.GetString(8))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(2))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(3) & " / " & rd2.GetString(6))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(4))
                    ' The issued cell gets "0.00" here, and column 5 goes into the credited cell
                    ' next to it.
                    ListView3.Items(h).SubItems.Add("0.00")
                    ListView3.Items(h).SubItems.Add(rd2.GetString(5))
                    ' The seventh cell is "-" for credit rows, where issued rows show column 1.
                    ListView3.Items(h).SubItems.Add("-")
                    ListView3.Items(h).SubItems.Add(rd2.GetString(0))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(1))
                    it += 1
                    totq += rd2.GetString(5)
                    h = h + 1
                End If

            End While
            rd2.Close()


        Next

        ' Credit total row. h is not advanced after it until the purchase dates have been sorted.
        ListView3.Items.Add("Total.")
        ListView3.Items(h).BackColor = Color.LightSkyBlue
        ListView3.Items(h).SubItems.Add(it & "  Items")
        ListView3.Items(h).SubItems.Add("Credit Materials")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")
        ' The credit total sits in the sixth cell, matching where credit quantities were placed.
        ListView3.Items(h).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")

        it = 0 : totq = 0.0
        datlist.Clear()


        query = "select distinct(dat) from purchasematerial"
        cmd = New MySqlCommand(query, con)

        rd = cmd.ExecuteReader

        While rd.Read

            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text)
            If check_validity_of_date = True Then
                datlist.Add(rd.GetString(0))
            End If
        End While
        rd.Close()
        ' For sorting the date
        For k As Integer = 1 To (datlist.Count - 1)
            For j As Integer = 1 To (datlist.Count - k)
                check_validity_of_date = CheckGreaterMonth(datlist(j - 1), datlist(j))
                If check_validity_of_date = True Then

                Else
                    Dim str1 As String = datlist(j)
                    datlist(j) = datlist(j - 1)
                    datlist(j - 1) = str1
                End If
            Next
        Next


        ' This is the first point where h moves past the credit total row, and it must happen
        ' before any purchase row is indexed by h.
        h = h + 1

        Dim quan As Decimal
        For i = 0 To datlist.Count - 1
            query = "select * from purchasematerial where dat=@dat"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@dat", datlist(i))
            rd2 = cmd.ExecuteReader()
            ' quan holds one row's quantity at a time. It is reset for each date and overwritten
            ' for each row.
            quan = 0.0
            While rd2.Read()
                ' Purchase rows are tested and shown on column 0 as the date, with column 1 as the
                ' first cell.
                check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd2.GetValue(0)) And CheckGreaterMonth(rd2.GetValue(0), Datto.Text)
                If check_validity_of_date = True Then
                    ListView3.Items.Add(rd2.GetString(1))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(0))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(4))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(5))
                    ListView3.Items(h).SubItems.Add("0.00")
                    ' Column 6 is converted to Decimal through quan, so the same number is both
                    ' displayed and added to totallr.
                    quan = rd2.GetString(6)
                    ListView3.Items(h).SubItems.Add(quan)
                    ListView3.Items(h).SubItems.Add(rd2.GetString(13))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(2))
                    ListView3.Items(h).SubItems.Add(rd2.GetString(9))
                    it += 1
                    totallr = totallr + quan
                    h = h + 1
                End If

            End While
            rd2.Close()


        Next

        ' Final total row, using the purchase sum in the sixth cell. h is not advanced because
        ' nothing follows.
        ListView3.Items.Add("Total.")
        ListView3.Items(h).BackColor = Color.LightSkyBlue
        ListView3.Items(h).SubItems.Add(it & "  Items")
        ListView3.Items(h).SubItems.Add("Purchased Materials")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add(Format(totallr, "0.00"))
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")
        ListView3.Items(h).SubItems.Add("")


    End Function

    ''' <summary>
    ''' Fills the id, order number and slip number combo boxes, and their autocomplete sources, with
    ''' the distinct values found in issuedmaterial. Nothing is cleared first, so calling it a
    ''' second time appends duplicates. Load calls it once.
    ''' </summary>
    Public Function lod_id_odr_slp()

        Dim query As String
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim rd, rd1, rd2 As MySqlDataReader
        query = "select distinct(id) from issuedmaterial "
        cmd2 = New MySqlCommand(query, con)
        rd2 = cmd2.ExecuteReader()
        While rd2.Read()
            cmbid.Items.Add(rd2.GetString(0))
            cmbid.AutoCompleteCustomSource.Add(rd2.GetString(0))
        End While
        rd2.Close()

        query = "select distinct(osno) from issuedmaterial "
        cmd = New MySqlCommand(query, con)
        rd = cmd.ExecuteReader()

        While rd.Read()
            cmbodrno.Items.Add(rd.GetString(0))
            cmbodrno.AutoCompleteCustomSource.Add(rd.GetString(0))

        End While
        rd.Close()

        query = "select distinct(slipno) from issuedmaterial "
        cmd1 = New MySqlCommand(query, con)
        rd1 = cmd1.ExecuteReader()
        While rd1.Read()
            cmbslp.Items.Add(rd1.GetString(0))
            cmbslp.AutoCompleteCustomSource.Add(rd1.GetString(0))
        End While
        rd1.Close()


    End Function

    ''' <summary>
    ''' Lists issued rows whose slipno equals the slip box text, and credit rows whose challan
    ''' equals the same text. Neither section applies the date range. Quantities are shown with
    ''' three decimals, and i tracks the row index the same way h does in by_date.
    ''' </summary>
    Public Function by_slpno()
        ListView3.Items.Clear()

        Dim query As String
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim rd, rd1, rd2 As MySqlDataReader

        'by slipno
        query = "select * from issuedmaterial where slipno=@slipno"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@slipno", cmbslp.Text)
        rd = cmd.ExecuteReader()
        Dim it As Integer = 0
        Dim i As Integer = 0
        Dim totq As Decimal = 0.0
        While rd.Read()
            ListView3.Items.Add(rd.GetString(3))
            ListView3.Items(i).SubItems.Add(rd.GetString(4))
            ListView3.Items(i).SubItems.Add(rd.GetString(5) & " / " & rd.GetString(8))
            ListView3.Items(i).SubItems.Add(rd.GetString(6))
            ' GetValue keeps the column's numeric type, so Format pads it to three decimals, for
            ' example 5 becomes "5.000".
            ListView3.Items(i).SubItems.Add(Format(rd.GetValue(7), "0.000"))
            ListView3.Items(i).SubItems.Add("0.000")
            ListView3.Items(i).SubItems.Add(rd.GetString(1))
            ListView3.Items(i).SubItems.Add(rd.GetString(0))
            ListView3.Items(i).SubItems.Add(rd.GetString(2))
            it += 1
            totq += rd.GetString(7)

            i += 1
        End While
        rd.Close()
        ' The total row index is i, the count of rows just added. The fifth cell holds the issued
        ' sum.
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & " Issued Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.000"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")


        ' Advances past the issued total and resets the counters for the credit section.
        i += 1
        it = 0 : totq = 0.0
        ' Credit rows for a slip are matched on their challan column, using the slip box text.
        query = "select * from creditmaterial where challan=@challan"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@challan", cmbslp.Text)
        rd = cmd.ExecuteReader

        While rd.Read()
            ListView3.Items.Add(rd.GetString(8))
            ListView3.Items(i).SubItems.Add(rd.GetString(2))
            ListView3.Items(i).SubItems.Add(rd.GetString(3) & " / " & rd.GetString(6))
            ListView3.Items(i).SubItems.Add(rd.GetString(4))
            ListView3.Items(i).SubItems.Add("0.000")
            ' The credited quantity goes into the sixth cell. For credit rows the seventh cell
            ' takes column 6, not "-".
            ListView3.Items(i).SubItems.Add(rd.GetValue(5))
            ListView3.Items(i).SubItems.Add(rd.GetString(6))
            ListView3.Items(i).SubItems.Add(rd.GetString(0))
            ListView3.Items(i).SubItems.Add(rd.GetString(1))
            it += 1
            totq += rd.GetString(5)
            i += 1

        End While
        rd.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & " Returne Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.000"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Lists the chosen id's issued and credit rows whose dates pass the Datfrom/Datto test, each
    ''' section followed by a total row. Rows come in reader order rather than date order.
    ''' </summary>
    Public Function by_id()
        ListView3.Items.Clear()

        Dim query As String
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim rd, rd1, rd2 As MySqlDataReader

        query = "select * from issuedmaterial where id=@id "
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        rd = cmd.ExecuteReader()
        Dim it As Integer = 0
        Dim i As Integer = 0
        Dim totq As Decimal = 0.0
        Dim check_validity_of_date As Boolean
        While rd.Read()
            ' The date test uses column 4 for issued rows, as by_date does.
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(4)) And CheckGreaterMonth(rd.GetValue(4), Datto.Text)
            If check_validity_of_date = True Then
                ListView3.Items.Add(rd.GetString(3))
                ListView3.Items(i).SubItems.Add(rd.GetString(4))
                ' The third cell holds column 5 alone here, without the " / " join to column 8
                ' used in the other builders.
                ListView3.Items(i).SubItems.Add(rd.GetString(5))
                ListView3.Items(i).SubItems.Add(rd.GetString(6))
                ListView3.Items(i).SubItems.Add(Format(rd.GetValue(7), "0.000"))
                ListView3.Items(i).SubItems.Add("0.000")
                ListView3.Items(i).SubItems.Add(rd.GetString(1))
                ListView3.Items(i).SubItems.Add(rd.GetString(0))
                ListView3.Items(i).SubItems.Add(rd.GetString(2))
                it += 1
                totq += rd.GetString(7)
                i += 1
            End If
        End While
        rd.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & " Issued Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.000"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")


        i += 1
        it = 0 : totq = 0.0
        ' Credit rows are matched on their own id column with the same id text, and tested on
        ' column 2 for the date.
        query = "select * from creditmaterial where id=@id"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        Dim rd5 As MySqlDataReader
        rd5 = cmd.ExecuteReader()

        While rd5.Read()
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd5.GetValue(2)) And CheckGreaterMonth(rd5.GetValue(2), Datto.Text)
            If check_validity_of_date = True Then
                ListView3.Items.Add(rd5.GetString(8))
                ListView3.Items(i).SubItems.Add(rd5.GetString(2))
                ListView3.Items(i).SubItems.Add(rd5.GetString(3))
                ListView3.Items(i).SubItems.Add(rd5.GetString(4))
                ListView3.Items(i).SubItems.Add("0.000")
                ListView3.Items(i).SubItems.Add(rd5.GetValue(5))
                ListView3.Items(i).SubItems.Add(rd5.GetString(6))
                ListView3.Items(i).SubItems.Add(rd5.GetString(0))
                ListView3.Items(i).SubItems.Add(rd5.GetString(1))
                it += 1
                totq += rd5.GetString(5)
                i += 1
            End If
        End While
        rd5.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & " Returne Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.000"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Issued rows must match both the id and the order number and pass the date range. Credit rows
    ''' are filtered by id and date only, because the credit query has no order number condition.
    ''' </summary>
    Public Function by_id_ordr()
        ListView3.Items.Clear()

        Dim query As String
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim rd, rd1, rd2 As MySqlDataReader
        'by order no 
        query = "select * from issuedmaterial where id=@id and osno=@osno"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
        rd = cmd.ExecuteReader()
        Dim check_validity_of_date As Boolean
        Dim it As Integer = 0
        Dim i As Integer = 0
        Dim totq As Decimal = 0.0
        While rd.Read()
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(4)) And CheckGreaterMonth(rd.GetValue(4), Datto.Text)
            If check_validity_of_date = True Then
                ListView3.Items.Add(rd.GetString(3))
                ListView3.Items(i).SubItems.Add(rd.GetString(4))
                ListView3.Items(i).SubItems.Add(rd.GetString(5) & " / " & rd.GetString(8))
                ListView3.Items(i).SubItems.Add(rd.GetString(6))
                ListView3.Items(i).SubItems.Add(rd.GetString(7))
                ListView3.Items(i).SubItems.Add("0.00")
                ListView3.Items(i).SubItems.Add(rd.GetString(1))
                ListView3.Items(i).SubItems.Add(rd.GetString(0))
                ListView3.Items(i).SubItems.Add(rd.GetString(2))
                it += 1
                totq += rd.GetString(7)
                i += 1
            End If
        End While
        rd.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

        i += 1
        it = 0 : totq = 0.0
        'credit on particular id
        query = "select * from creditmaterial where id=@id"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        rd2 = cmd.ExecuteReader

        While rd2.Read()
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd2.GetValue(2)) And CheckGreaterMonth(rd2.GetValue(2), Datto.Text)
            If check_validity_of_date = True Then
                ListView3.Items.Add(rd2.GetString(8))
                ListView3.Items(i).SubItems.Add(rd2.GetString(2))
                ListView3.Items(i).SubItems.Add(rd2.GetString(3) & " / " & rd2.GetString(6))
                ListView3.Items(i).SubItems.Add(rd2.GetString(4))
                ListView3.Items(i).SubItems.Add("0.00")
                ListView3.Items(i).SubItems.Add(rd2.GetString(5))
                ListView3.Items(i).SubItems.Add("-")
                ListView3.Items(i).SubItems.Add(rd2.GetString(0))
                ListView3.Items(i).SubItems.Add(rd2.GetString(1))
                it += 1
                totq += rd2.GetString(5)
                i += 1
            End If
        End While
        rd2.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Lists only issued rows for the order number that pass the date range, followed by their
    ''' total row.
    ''' </summary>
    Public Function by_osno()
        ListView3.Items.Clear()

        Dim query As String
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim rd, rd1, rd2 As MySqlDataReader



        'by order no 
        query = "select * from issuedmaterial where osno=@osno"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)

        rd = cmd.ExecuteReader()

        Dim it As Integer = 0
        Dim i As Integer = 0
        Dim totq As Decimal = 0.0
        Dim check_validity_of_date As Boolean
        While rd.Read()
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(4)) And CheckGreaterMonth(rd.GetValue(4), Datto.Text)
            If check_validity_of_date = True Then
                ListView3.Items.Add(rd.GetString(3))
                ListView3.Items(i).SubItems.Add(rd.GetString(4))
                ListView3.Items(i).SubItems.Add(rd.GetString(5) & " / " & rd.GetString(8))
                ListView3.Items(i).SubItems.Add(rd.GetString(6))
                ListView3.Items(i).SubItems.Add(rd.GetString(7))
                ListView3.Items(i).SubItems.Add("0.00")
                ListView3.Items(i).SubItems.Add(rd.GetString(1))
                ListView3.Items(i).SubItems.Add(rd.GetString(0))
                ListView3.Items(i).SubItems.Add(rd.GetString(2))
                it += 1
                totq += rd.GetString(7)
                i += 1
            End If
        End While
        rd.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

        i += 1
        it = 0 : totq = 0.0

        ' A second "Total." row follows with no rows above it, so it shows "0  Items" and "0.00".
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Issued rows must match id, order number and slip number and pass the date range. Credit rows
    ''' match id and challan against the slip text and are listed without any date test.
    ''' </summary>
    Public Function by_id_ordr_slpno()
        ListView3.Items.Clear()

        Dim query As String
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim rd, rd1, rd2 As MySqlDataReader

        'by order no 
        query = "select * from issuedmaterial where id=@id and osno=@osno and slipno=@slipno"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbslp.Text)
        rd = cmd.ExecuteReader()
        Dim check_validity_of_date As Boolean
        Dim it As Integer = 0
        Dim i As Integer = 0
        Dim totq As Decimal = 0.0
        While rd.Read()
            check_validity_of_date = CheckGreaterMonth(Datfrom.Text, rd.GetValue(4)) And CheckGreaterMonth(rd.GetValue(4), Datto.Text)
            If check_validity_of_date = True Then
                ListView3.Items.Add(rd.GetString(3))
                ListView3.Items(i).SubItems.Add(rd.GetString(4))
                ListView3.Items(i).SubItems.Add(rd.GetString(5) & " / " & rd.GetString(8))
                ListView3.Items(i).SubItems.Add(rd.GetString(6))
                ListView3.Items(i).SubItems.Add(rd.GetString(7))
                ListView3.Items(i).SubItems.Add("0.00")
                ListView3.Items(i).SubItems.Add(rd.GetString(1))
                ListView3.Items(i).SubItems.Add(rd.GetString(0))
                ListView3.Items(i).SubItems.Add(rd.GetString(2))
                it += 1
                totq += rd.GetString(7)
                i += 1
            End If
        End While
        rd.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

        i += 1
        it = 0 : totq = 0.0
        'credit on particular id
        query = "select * from creditmaterial where id=@id and challan=@challan"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@challan", cmbslp.Text)
        rd2 = cmd.ExecuteReader

        ' Every credit row for the id and challan is added, whatever its date.
        While rd2.Read()
            ListView3.Items.Add(rd2.GetString(8))
            ListView3.Items(i).SubItems.Add(rd2.GetString(2))
            ListView3.Items(i).SubItems.Add(rd2.GetString(3) & " / " & rd2.GetString(6))
            ListView3.Items(i).SubItems.Add(rd2.GetString(4))
            ListView3.Items(i).SubItems.Add("0.00")
            ListView3.Items(i).SubItems.Add(rd2.GetString(5))
            ListView3.Items(i).SubItems.Add("-")
            ListView3.Items(i).SubItems.Add(rd2.GetString(0))
            ListView3.Items(i).SubItems.Add(rd2.GetString(1))
            it += 1
            totq += rd2.GetString(5)
            i += 1

        End While
        rd2.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(it & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(Format(totq, "0.00"))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function

    ''' <summary>
    ''' The combo boxes must be filled before the user can pick values for the report builders.
    ''' </summary>
    Private Sub Material_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lod_id_odr_slp()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Me.Close()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        ' ShowDialog blocks until the consumption form closes, so Focus runs only after that form
        ' is dismissed.
        Dim mat_cons As New material_consumption
        mat_cons.ShowDialog()
        mat_cons.Focus()

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        print()
    End Sub

    ''' <summary>
    ''' This copies the list into the Excel template and saves a copy. Any exception, including a
    ''' missing template or Excel not being installed, is caught and shown to the user in a message
    ''' box.
    ''' </summary>
    Public Function print() As Boolean
        Try

            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet


            xlApp = New Microsoft.Office.Interop.Excel.Application
            ' The template is opened from a folder under the program's start-up path. If the file
            ' is absent, this throws and the outer Catch shows the message.
            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_Report.xls")

            xlWorkSheet = xlWorkBook.Worksheets("sheet1")
            ' Excel is made visible as it is filled, and it is not closed afterwards.
            xlApp.Application.Visible = True


            ' Report rows start at sheet row 10, below the header cells written next.
            Dim count As Integer = 10
            Dim row As Integer = 0
            Dim Printqty As Double = 0

            xlWorkSheet.Cells(4, 1) = "Material Requirements"
            If cmbodrno.Text <> "" Then

                ' Each filter box that has text adds a labelled header cell. Empty boxes leave the
                ' template's cell as it was.
                xlWorkSheet.Cells(6, 1) = "Order No : " & cmbodrno.Text
            End If
            If cmbslp.Text <> "" Then

                xlWorkSheet.Cells(6, 5) = "Slip No : " & cmbslp.Text
            End If
            If cmbid.Text <> "" Then

                xlWorkSheet.Cells(7, 1) = "Weaver Id : " & cmbid.Text
            End If

            ' Copies each ListView row, total rows included, into columns 1 to 9. This relies on
            ' every row having eight subitems after its text, which every builder adds, so
            ' SubItems(8) exists.
            For row = 0 To ListView3.Items.Count - 1



                xlWorkSheet.Cells(count, 1) = ListView3.Items(row).Text
                ' Cells 2 to 4 are written with a leading space. The quantity cells from 5 onwards
                ' are written as they appear in the list.
                xlWorkSheet.Cells(count, 2) = " " & ListView3.Items(row).SubItems(1).Text
                xlWorkSheet.Cells(count, 3) = " " & ListView3.Items(row).SubItems(2).Text
                xlWorkSheet.Cells(count, 4) = " " & ListView3.Items(row).SubItems(3).Text
                xlWorkSheet.Cells(count, 5) = ListView3.Items(row).SubItems(4).Text
                xlWorkSheet.Cells(count, 6) = ListView3.Items(row).SubItems(5).Text
                xlWorkSheet.Cells(count, 7) = ListView3.Items(row).SubItems(6).Text
                xlWorkSheet.Cells(count, 8) = ListView3.Items(row).SubItems(7).Text
                xlWorkSheet.Cells(count, 9) = ListView3.Items(row).SubItems(8).Text

                count = count + 1


            Next


            ' A failure in SaveAs or in the releases is caught here and dropped, so no message
            ' appears and the remaining releases are skipped.
            Try


                ' The name uses day, month and year with no leading zeros, then the hour on the
                ' 24-hour clock and the minute. Two saves in the same minute get the same name.
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Mat_Report_" & Format(Date.Now, "d_M_yyyy H_m"))
                ' The COM references are released only after a successful save.
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Material Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Releases one Excel COM reference and then forces a garbage collection. Any error from the
    ''' release is caught, and the collection still runs.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Finally makes GC.Collect run whether or not the release threw.
            GC.Collect()
        End Try

    End Sub

    ''' <summary>
    ''' Each change of id reloads the slip list for that id.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        load_chno()
    End Sub

    ''' <summary>
    ''' Replaces the slip box items and autocomplete entries with the distinct slip numbers issued
    ''' under the id box text, in ascending order. It also clears the slip box text, so a slip typed
    ''' for a different id does not carry over.
    ''' </summary>
    Public Function load_chno()
        cmbslp.Items.Clear()
        cmbslp.AutoCompleteCustomSource.Clear()
        ' Emptying the text here also changes how Button30 routes the next report: with an id and
        ' no slip, it goes to by_id.
        cmbslp.Text = ""
        Dim st As String
        Dim rd As MySqlDataReader
        st = "select distinct(slipno) from issuedmaterial where id = @id order by slipno "
        Dim cmd As MySqlCommand

        cmd = New MySqlCommand(st, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)

        rd = cmd.ExecuteReader

        ' Errors while reading are caught and dropped. Finally still closes the reader, so con is
        ' free for the next query.
        Try
            While rd.Read()


                cmbslp.Items.Add(rd.GetString(0))
                cmbslp.AutoCompleteCustomSource.Add(rd.GetString(0))

            End While
            rd.Close()

        Catch ex As Exception
        Finally
            rd.Close()
        End Try
    End Function

    Private Sub Label44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label44.Click

    End Sub
End Class
