' Builds an issue report for the order id in txtId: one list row per sheet detail, showing slip,
' design, color, the sz value, quality, area, issued pieces, received pieces, pending pieces,
' weight and weight per area, followed by a blank row and a totals row. An outer reader walks the
' id's issueorder rows in osno order. For each osno it collects the distinct tno/slipno pairs, and
' for each pair it queries paymode, sheetdetails, issued quantities and received quantities
' through con1, con2 and con3. The row index i and the running totals are shared across all osno
' groups and feed the final row.
Imports MySql.Data.MySqlClient

Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The outer reader on con stays open for the whole run, so every inner query goes through
    ''' con1, con2 or con3; a MySql connection serves only one open reader at a time.
    ''' </summary>
    Public Function showDataid() As Boolean
        list.Items.Clear()
        Dim cmd As MySqlCommand
        Dim sql As String
        sql = "select osno,quantity,tno,slipno,len,startbale,endbale from issueorder where id=@id order by osno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        ' i is the index of the next detail row. Because the list was just cleared, list.Items(i)
        ' is always the row most recently added for the current sheetdetails record.
        Dim i, x As Integer
        Dim rd, rd2, rd25, rd3 As MySqlDataReader
        i = 0
        con1.Open()
        con2.Open()
        Dim a, a1, kk As Decimal
        Dim oarea, wt, avg As Decimal
        ' These totals are never reset inside the loops, so they add up every detail row of every
        ' osno for the final Total row.
        Dim twt, tavg As Decimal
        Dim tebale, tpcs, rdpcs As Integer
        Dim unit As String
        Dim cmd2, cmd5 As MySqlCommand
        Dim rd5 As MySqlDataReader
        Dim tcmd As String
        Dim tcmd3 As Object
        Try
            rd = cmd.ExecuteReader
            Do While rd.Read
                Dim tnosheet As New List(Of Integer)
                Dim SLIPNO2 As New List(Of String)
                Dim dbsbale As Integer = 0
                Dim dbebale As Integer = 0
                Dim count As Integer = 0
                Dim a2 As Integer = 0
                Dim kmtr As Integer = 0
                Dim a4 As Integer = 0
                Dim itot As Integer = 0
                cmd5 = New MySqlCommand
                con3.Open()
                ' tnosheet and SLIPNO2 are filled side by side, so index c pairs each tno with its
                ' own slipno in the loop below.
                tcmd3 = "select distinct(tno),slipno from issueorder where id=@id and osno=@osno "
                cmd2 = New MySqlCommand(tcmd3, con3)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@osno", rd.GetValue(0))
                rd5 = cmd2.ExecuteReader
                Do While rd5.Read
                    tnosheet.Add(rd5.GetValue(0))
                    SLIPNO2.Add(rd5.GetValue(1))
                Loop
                rd5.Close()
                ' count is the number of this id's rows of this osno, the outer rows skipped below.
                cmd2 = New MySqlCommand("select count(*) from issueorder where id=@id and osno=@osno", con3)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@osno", rd.GetValue(0))
                count = cmd2.ExecuteScalar
                con3.Close()
                For c = 0 To tnosheet.Count - 1
                    a2 = 0
                    kmtr = 0
                    cAREA = 0
                    dbsbale = rd.GetValue(5)
                    sz = ""
                    'to check payment is pending or partial
                    Try
                        con3.Open()
                        ' This query is not filtered by id, and only the first row's paymode is
                        ' kept because of Exit Do. If the query fails, the Catch closes up and sz
                        ' stays empty.
                        tcmd = "select paymode from issueorder where osno=@osno and tno=@tno"
                        cmd5 = New MySqlCommand(tcmd, con3)
                        cmd5.Parameters.AddWithValue("@osno", rd.GetValue(0))
                        cmd5.Parameters.AddWithValue("@tno", tnosheet.Item(c))
                        rd2 = cmd5.ExecuteReader
                        Do While rd2.Read
                            sz = rd2.GetValue(0)
                            Exit Do
                        Loop
                        rd2.Close()
                        con3.Close()
                    Catch ex As Exception
                        rd2.Close()
                        con3.Close()
                    End Try


                    'calculate area and get by that what type of area is that 
                    sql = "select siz,design,quality,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    cmd = New MySqlCommand(sql, con1)
                    cmd.Parameters.AddWithValue("@osno", rd.GetValue(0))
                    cmd.Parameters.AddWithValue("@tno", tnosheet.Item(c))
                    rd2 = cmd.ExecuteReader
                    Do While rd2.Read
                        ' Column order is slip, design (field 1), color (field 3), sz, then
                        ' quality (field 2). The totals row below uses the same positions.
                        list.Items.Add(SLIPNO2.Item(c))
                        list.Items(i).SubItems.Add(rd2.GetValue(1))
                        list.Items(i).SubItems.Add(rd2.GetValue(3))
                        list.Items(i).SubItems.Add(sz)
                        list.Items(i).SubItems.Add(rd2.GetValue(2))

                        If rd.GetValue(4) = "M" Then
                            Call calculateArea(sz, "Meter")
                            unit = "Sq.Mtr"
                        ElseIf rd.GetValue(4) = "F" Then
                            Call calculateArea(sz, "Feet")
                            unit = "Sq.Ft"
                        ElseIf rd.GetValue(4) = "Y" Then
                            Call calculateArea(sz, "Yard")
                            unit = "Sq.Yrd"
                        ElseIf rd.GetValue(4) = "I" Then
                            Call calculateArea(sz, "Inch")
                            unit = "Sq.Inch"
                        Else
                            Call calculateArea(sz, "Piece")
                            unit = "Piece"
                        End If

                        'checbox checked an per to that convert areaitem into checkbox value
                        If ChkalMtr.Checked Then
                            If unit = "Sq.Mtr" Then
                                cAREA = Format(cAREA, "0.00")
                                unit = "Sq.Mtr"
                            ElseIf unit = "Sq.Ft" Then
                                cAREA = Format((cAREA / 9) * 0.836, "0.00")
                                unit = "Sq.Mtr"
                            ElseIf unit = "Sq.Inch" Then
                                cAREA = Format((cAREA / 1296) * 0.836, "0.00")
                                unit = "Sq.Mtr"
                            ElseIf unit = "Sq.Yrd" Then
                                cAREA = Format(cAREA * 0.836, "0.00")
                                unit = "Sq.Mtr"
                            ElseIf unit = "Piece" Then
                                cAREA = Format(cAREA, "0.00")
                                unit = "Piece"
                            End If
                        End If
                        'checbox checked an per to that convert areaitem into checkbox value
                        If chkalYd.Checked Then
                            If unit = "Sq.Mtr" Then
                                cAREA = Format(cAREA * 1.196, "0.00")
                                unit = "Sq.Yrd"
                            ElseIf unit = "Sq.Ft" Then
                                cAREA = Format(cAREA / 9, "0.00")
                                unit = "Sq.Yrd"
                            ElseIf unit = "Sq.Inch" Then
                                cAREA = Format(cAREA / 1296, "0.00")
                                unit = "Sq.Yrd"
                            ElseIf unit = "Sq.Yrd" Then
                                cAREA = Format(cAREA, "0.00")
                                unit = "Sq.Yrd"
                            ElseIf unit = "Pcs" Then
                                cAREA = Format(cAREA, "0.00")
                                unit = "Pcs"
                            End If
                        End If
                        ' Format returns a string rounded to three decimals, which is converted
                        ' back to Decimal when it is stored in cAREA.
                        cAREA = Format(cAREA, "0.000")
                        con3.Open()
                        ' Sums issued pieces over every issueorder row for this sheet and slip.
                        sql = "select quantity,endbale from issueorder where osno=@osno and tno=@tno and id=@id and slipno=@slipno"
                        cmd = New MySqlCommand(sql, con2)
                        cmd.Parameters.AddWithValue("@osno", rd.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", tnosheet(c))
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        cmd.Parameters.AddWithValue("@slipno", SLIPNO2(c))
                        rd3 = cmd.ExecuteReader
                        Do While rd3.Read
                            ' Issued pieces are summed over every matching row. dbebale only keeps
                            ' the endbale of the last row read.
                            a2 = a2 + rd3.GetValue(0)
                            dbebale = rd3.GetValue(1)
                        Loop
                        a = 0
                        rd3.Close()
                        con3.Close()
                        'Set area per Item
                        Try
                            ' The line area is the per-piece area times the issued pieces, for
                            ' example 8.36 × 5 = 41.80. If this fails, a stays 0, and that 0 is
                            ' what goes into the column and the total.
                            a = cAREA * a2
                            a = Format(a, "0.00")
                        Catch ex As Exception

                        End Try

                        list.Items(i).SubItems.Add(a)
                        a1 = a1 + a
                        list.Items(i).SubItems.Add(a2)
                        tpcs = tpcs + a2

                        wt = 0
                        kmtr = 0
                        kk = 0
                        sql = "select quantity,weight from recieved where osno=@osno and tno=@tno and id=@id and slipno=@slipno "
                        cmd = New MySqlCommand(sql, con2)
                        cmd.Parameters.AddWithValue("@osno", rd.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", tnosheet(c))
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        cmd.Parameters.AddWithValue("@slipno", SLIPNO2(c))
                        Try
                            rd25 = cmd.ExecuteReader
                            Do While rd25.Read
                                ' Received pieces and weight are summed over every receipt of this
                                ' sheet and slip. If nothing has been received, both stay 0.
                                kmtr = kmtr + rd25.GetValue(0)
                                wt = wt + rd25.GetValue(1)
                            Loop
                            list.Items(i).SubItems.Add(kmtr)
                            rdpcs = rdpcs + kmtr
                            twt = twt + wt

                            ' Pending pieces are issued minus received, for example 5 − 3 = 2. The
                            ' value can go negative if more rows were received than issued.
                            a4 = a2 - kmtr
                            rd25.Close()
                            tebale = tebale + a4
                            list.Items(i).SubItems.Add(a4)

                        Catch ex As Exception
                            ' On a failed receipt query, the received column shows itot, which is
                            ' still 0. Pending then equals all issued pieces, and the totals for
                            ' received, pending and weight are left unchanged.
                            If rd25 IsNot Nothing Then rd25.Close()
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                            list.Items(i).SubItems.Add(itot)
                            a4 = a2 - itot
                            list.Items(i).SubItems.Add(a4)

                        End Try

                        Try
                            ' kk is the area actually received. It is summed into oarea, which
                            ' becomes the divisor of the overall average.
                            kk = cAREA * kmtr
                            kk = Format(kk, "0.00")
                        Catch ex As Exception

                        End Try
                        oarea = oarea + kk
                        list.Items(i).SubItems.Add(wt)

                        Try
                            ' Decimal division by zero throws, so a line with no received area
                            ' shows an average of 0 instead of failing. Weight 12 over 8.36
                            ' received area gives 1.44.
                            avg = wt / kk
                            avg = Format(avg, "0.00")
                        Catch ex As Exception
                            avg = 0
                        End Try

                        list.Items(i).SubItems.Add(avg)
                        i = i + 1
                    Loop
                    rd2.Close()
                Next
                ' The outer reader already stands on the first of the count rows of this osno;
                ' reading count - 1 more moves it past the rest of them, so the loop's next Read
                ' starts the next osno.
                For q = 0 To count - 2
                    rd.Read()
                Next
            Loop
            rd.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' The outer Catch shows the error. Readers and connections are closed here
            ' either way, and the total rows below are still added.
            If rd2 IsNot Nothing Then rd2.Close()
            If rd25 IsNot Nothing Then rd25.Close()
            If rd IsNot Nothing Then rd.Close()
            con1.Close()
            con2.Close()
            con3.Close()
        End Try


        ' x is the index the blank separator row will get. The separator row fills all eleven
        ' columns so that it lines up with the detail rows.
        x = list.Items.Count
        list.Items.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        x = x + 1
        list.Items.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        list.Items(x).SubItems.Add("")
        ' The label sits under the quality column, so each total lines up under its own column:
        ' area, issued, received, pending and weight.
        list.Items(x).SubItems.Add("Total: ")
        list.Items(x).SubItems.Add(a1)
        list.Items(x).SubItems.Add(tpcs)
        list.Items(x).SubItems.Add(rdpcs)
        list.Items(x).SubItems.Add(tebale)
        list.Items(x).SubItems.Add(twt)
        Try
            ' The overall average is total weight over total received area, not the mean of the
            ' per-row averages. Zero received area makes it 0.
            tavg = twt / oarea
            tavg = Format(tavg, "0.00")
        Catch ex As Exception
            tavg = 0
        End Try
        list.Items(x).SubItems.Add(tavg)
    End Function

End Class
