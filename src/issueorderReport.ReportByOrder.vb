' Two report builders for the issueorderReport form fill the list ListView with one row per lot
' (tno) of the order in txtOrder, then a blank row and a totals row. Each row shows the order,
' design, colour, sz, quality, issued area, issued pieces, received pieces, pending pieces, weight
' and weight per received area. Issued figures come from issueorder, received figures from
' recieved, and descriptive columns from sheetdetails. showDataidos keeps only rows whose id
' equals txtId, while showDatall covers every id. Both set the form field sz before calling
' calculateArea, then read and convert the form field cAREA according to ChkalMtr and chkalYd.
Imports MySql.Data.MySqlClient
Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the issue rows with readeru on con, which must already be open. For each row it
    ''' gathers the lot numbers, then adds one list row per lot and per sheetdetails row, using
    ''' queries on con1, con2 and con3. An exception in the main Try is swallowed, so the list keeps
    ''' the rows built so far and the totals rows are still added. The Boolean result is never
    ''' assigned, so callers receive False.
    ''' </summary>
    Function showDataidos() As Boolean
        list.Items.Clear()
        ' totalku holds the current row's weight divided by its received area.
        Dim totalku As Decimal = 0.0
        Dim query As String = "select osno,quantity,tno,slipno,len,startbale,endbale from issueorder where id=@id and osno =@osno"
        Dim cmdu As MySqlCommand = New MySqlCommand(query, con)
        cmdu.Parameters.AddWithValue("@id", txtId.Text)
        cmdu.Parameters.AddWithValue("@osno", txtOrder.Text)
        Dim readeru As MySqlDataReader
        Dim reader As MySqlDataReader
        Dim dr As MySqlDataReader
        Dim i As Integer = 0
        con1.Open()
        con2.Open()
        ' These are running totals for the final row: ktpcsin is issued area, ktpcs is received
        ' area and totalyd is weight, while pnt, totpcs and tothPcnt count issued, received and
        ' pending pieces.
        Dim ktpcsin As Decimal = 0
        Dim ktpcs As Decimal = 0
        Dim ktupcs As Decimal = 0
        Dim totalk As Decimal = 0
        Dim totalyd As Decimal = 0
        Dim pnt, tothPcnt, totpcs As Integer
        Try
            readeru = cmdu.ExecuteReader
            While readeru.Read
                Dim lot As New List(Of Integer)
                Dim tpcssin, htpcsin, sn, tpcs, rcvpcs As Integer
                Dim hobpcs As Integer
                Dim bale As Integer
                bale = 0
                htpcsin = 0
                sn = 0
                tpcssin = 0
                tpcs = 0
                hobpcs = 0
                rcvpcs = 0
                Dim cmdlot As New MySqlCommand
                Dim readerlot As MySqlDataReader
                Dim qr As String
                con3.Open()
                ' The @osno and @order filters test the same column, and readeru rows already
                ' match txtOrder, so the result is every distinct tno for this id and order.
                qr = "select distinct(tno) from issueorder where id=@id and osno=@osno and osno =@order"
                cmdlot = New MySqlCommand(qr, con3)
                cmdlot.Parameters.AddWithValue("@id", txtId.Text)
                cmdlot.Parameters.AddWithValue("@osno", readeru.GetValue(0).ToString())
                cmdlot.Parameters.AddWithValue("@order", txtOrder.Text)
                readerlot = cmdlot.ExecuteReader
                While readerlot.Read
                    lot.Add(readerlot.GetValue(0))
                End While
                readerlot.Close()
                con3.Close()
                For kk As Integer = 0 To lot.Count - 1
                    tpcssin = 0
                    tpcs = 0
                    ' cAREA and sz are form fields shared with calculateArea; clearing them per
                    ' lot stops the previous lot's values from carrying over when no paymode row
                    ' exists.
                    cAREA = 0.0
                    bale = readeru.GetValue(5)
                    sz = ""
                    Try
                        con3.Open()
                        ' Only the first paymode row is taken, because of the Exit While. This
                        ' lookup has no id filter, so a row for any id can supply sz.
                        qr = "select paymode from issueorder where osno=@osno and tno=@tno"
                        cmdlot = New MySqlCommand(qr, con3)
                        cmdlot.Parameters.AddWithValue("@osno", readeru.GetValue(0).ToString())
                        cmdlot.Parameters.AddWithValue("@tno", lot(kk).ToString())
                        reader = cmdlot.ExecuteReader
                        While reader.Read
                            sz = reader.GetValue(0)
                            Exit While
                        End While
                        reader.Close()
                        con3.Close()
                    Catch ex As Exception
                        reader.Close()
                        con3.Close()
                    End Try
                    ' Only columns 1 to 3 (design, quality, color) are read. Each sheetdetails row
                    ' of the lot produces its own list row.
                    query = "select siz,design,quality,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    cmdu = New MySqlCommand(query, con1)
                    cmdu.Parameters.AddWithValue("@osno", readeru.GetValue(0).ToString())
                    cmdu.Parameters.AddWithValue("@tno", lot(kk).ToString())
                    reader = cmdu.ExecuteReader
                    Dim s As String
                    While reader.Read
                        ' i records the index of the row about to be added, so that every
                        ' following SubItems.Add extends that row.
                        i = list.Items.Count
                        list.Items.Add(readeru.GetValue(0))
                        list.Items(i).SubItems.Add(reader.GetValue(1))
                        list.Items(i).SubItems.Add(reader.GetValue(3))
                        list.Items(i).SubItems.Add(sz)
                        list.Items(i).SubItems.Add(reader.GetValue(2))
                        If readeru.GetValue(4) = "M" Then
                            calculateArea(sz, "Meter")
                            s = "Sq.Mtr"
                        ElseIf readeru.GetValue(4) = "F" Then
                            calculateArea(sz, "Feet")
                            s = "Sq.Ft"
                        ElseIf readeru.GetValue(4) = "Y" Then
                            calculateArea(sz, "Yard")
                            s = "Sq.Yrd"
                        ElseIf readeru.GetValue(4) = "I" Then
                            calculateArea(sz, "Inch")
                            s = "Sq.Inch"
                        Else
                            calculateArea(sz, "Piece")
                            s = "Piece"
                        End If
                        ' Conversion to square metres uses 0.836 sq m per sq yd, 9 sq ft per sq yd
                        ' and 1296 sq in per sq yd. For example, 90 sq ft becomes 90/9 = 10 sq yd,
                        ' which is 8.36 sq m. Format rounds to three decimals first, and the
                        ' resulting string is converted back to a number on assignment.
                        If ChkalMtr.Checked Then
                            If s = "Sq.Mtr" Then
                                cAREA = Format(cAREA, "0.000")
                                s = "Sq.Mtr"
                            ElseIf s = "Sq.Ft" Then
                                cAREA = Format(cAREA, "0.000") / 9 * 0.836
                                s = "Sq.Mtr"
                            ElseIf s = "Sq.Inch" Then
                                cAREA = Format(cAREA, "0.000") / 1296 * 0.836
                                s = "Sq.Mtr"
                            ElseIf s = "Sq.Yrd" Then
                                cAREA = Format(cAREA, "0.000") * 0.836
                                s = "Sq.Mtr"
                            ElseIf s = "Piece" Then
                                cAREA = Format(cAREA, "0.000")
                                s = "Piece"
                            End If
                        End If
                        ' This step runs after the metre step. With both boxes checked, a value
                        ' already relabelled Sq.Mtr is multiplied by 1.196 and ends up as Sq.Yrd,
                        ' so 2 sq m becomes 2.392. Values labelled Piece match no branch and are
                        ' left unchanged.
                        If chkalYd.Checked Then
                            If s = "Sq.Mtr" Then
                                cAREA = Format(cAREA, "0.00") * 1.196
                                s = "Sq.Yrd"
                            ElseIf s = "Sq.Ft" Then
                                cAREA = Format(cAREA, "0.00") / 9
                                s = "Sq.Yrd"
                            ElseIf s = "Sq.Inch" Then
                                cAREA = Format(cAREA, "0.00") / 1296
                                s = "Sq.Yrd"
                            ElseIf s = "Sq.Yrd" Then
                                cAREA = Format(cAREA, "0.00")
                                s = "Sq.Yrd"
                            ElseIf s = "Pcs" Then
                                cAREA = Format(cAREA, "0.00")
                                s = "Pcs"
                            End If
                        End If
                        ' The area per piece is rounded to three decimals and used for both the
                        ' issued and the received area of this row.
                        cAREA = Format(cAREA, "0.000")
                        con3.Open()
                        ' Sums the issued quantity of the lot for this id and order across all its
                        ' issue rows. sn counts the rows read, and htpcsin ends up holding the
                        ' endbale of the last one.
                        query = "select quantity,endbale from issueorder where osno=@osno and tno=@tno and id=@id"
                        cmdu = New MySqlCommand(query, con2)
                        cmdu.Parameters.AddWithValue("@osno", readeru.GetValue(0).ToString())
                        cmdu.Parameters.AddWithValue("@tno", lot(kk).ToString())
                        cmdu.Parameters.AddWithValue("@id", txtId.Text)
                        Dim reader1 As MySqlDataReader = cmdu.ExecuteReader
                        While reader1.Read
                            tpcssin += reader1.GetValue(0)
                            htpcsin = reader1.GetValue(1)
                            sn += 1
                        End While
                        Dim total As Decimal = 0.0
                        reader1.Close()
                        con3.Close()
                        Try
                            ' Issued area is the area per piece times the issued pieces, for
                            ' example 2.392 × 10 = 23.92.
                            total = cAREA * tpcssin
                            total = Format(total, "0.00")
                        Catch ex As Exception

                        End Try
                        list.Items(i).SubItems.Add(total)
                        ktpcsin += total
                        list.Items(i).SubItems.Add(tpcssin)
                        pnt += tpcssin
                        ktupcs = 0
                        tpcs = 0
                        totalk = 0
                        ' Received pieces and weight are summed for the same lot and id. Pending
                        ' pieces are issued minus received, so 10 issued and 6 received gives 4.
                        query = "select quantity,weight from recieved where osno=@osno and tno=@tno and id=@id "
                        cmdu = New MySqlCommand(query, con2)
                        cmdu.Parameters.AddWithValue("@osno", readeru.GetValue(0).ToString())
                        cmdu.Parameters.AddWithValue("@tno", lot(kk).ToString())
                        cmdu.Parameters.AddWithValue("@id", txtId.Text)
                        Try
                            dr = cmdu.ExecuteReader
                            While dr.Read
                                tpcs += dr.GetValue(0)
                                ktupcs += dr.GetValue(1)
                            End While
                            list.Items(i).SubItems.Add(tpcs)
                            totpcs += tpcs
                            totalyd += ktupcs
                            hobpcs = tpcssin - tpcs
                            dr.Close()
                            tothPcnt += hobpcs
                            list.Items(i).SubItems.Add(hobpcs)
                        Catch ex As Exception
                            ' If this read fails, the row shows 0 received and the whole issued
                            ' quantity as pending, but neither figure is added to totpcs or
                            ' tothPcnt.
                            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
                            list.Items(i).SubItems.Add(rcvpcs)
                            hobpcs = tpcssin - rcvpcs
                            list.Items(i).SubItems.Add(hobpcs)
                        End Try
                        Try
                            ' Received area is the area per piece times the received pieces; it is
                            ' the basis for the weight-per-area column.
                            totalk = cAREA * tpcs
                            totalk = Format(totalk, "0.00")
                        Catch ex As Exception

                        End Try
                        ktpcs += totalk
                        list.Items(i).SubItems.Add(ktupcs)
                        Try
                            ' When nothing was received, totalk is 0, so the Decimal division
                            ' throws and the row shows 0. Otherwise, for example, a weight of 12
                            ' over an area of 24.00 gives 0.50.
                            totalku = ((ktupcs) / (totalk))
                            totalku = Format(totalku, "0.00")
                        Catch ex As Exception
                            totalku = 0
                        End Try
                        list.Items(i).SubItems.Add(totalku)
                    End While
                    reader.Close()
                    i = i + 1
                Next
                ' Moves readeru past the issue rows already summed for the lots above, so they are
                ' not listed again. Once the reader is exhausted, the extra Read calls return
                ' False and the outer While ends.
                For ii As Integer = 0 To sn - 1
                    readeru.Read()
                Next
            End While
            readeru.Close()
        Catch ex As Exception

        Finally
            ' Errors during cleanup are ignored, so the totals rows below are still added.
            Try
                If reader IsNot Nothing Then reader.Close()
                If dr IsNot Nothing Then dr.Close()
                If readeru IsNot Nothing Then readeru.Close()
                con1.Close()
                con2.Close()
                con3.Close()
            Catch ex As Exception

            End Try
        End Try
        ' The spacer row has a first column plus ten subitems, matching the eleven data columns.
        Dim j As Integer
        j = list.Items.Count
        list.Items.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        j = j + 1
        ' In the totals row, "Total: " sits in the quality column. It is followed by the sums of
        ' issued area, issued pieces, received pieces, pending pieces and weight, aligned with
        ' data columns 5 to 9.
        list.Items.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("Total: ")
        list.Items(j).SubItems.Add(ktpcsin)
        list.Items(j).SubItems.Add(pnt)
        list.Items(j).SubItems.Add(totpcs)
        list.Items(j).SubItems.Add(tothPcnt)
        list.Items(j).SubItems.Add(totalyd)
        Dim totu As Decimal = 0
        Try
            ' The overall ratio is total weight over total received area, not an average of the
            ' row ratios. For example, rows of 12/24 and 6/6 give 18/30 = 0.60. Division by zero
            ' is caught and shows 0.
            totu = totalyd / ktpcs
            totu = Format(totu, "0.00")
        Catch ex As Exception
            totu = 0
        End Try

        list.Items(j).SubItems.Add(totu)
    End Function

    ''' <summary>
    ''' The listing of showDataidos for the order in txtOrder over every contractor: one row per
    ''' lot (tno), then a blank row and a totals row.
    ''' </summary>
    Function showDatall() As Boolean
        ' Every query runs on con, which is neither opened nor closed here, so it must be open on
        ' entry.
        list.Items.Clear()
        Dim lot As New List(Of String)
        Dim cmd As New MySqlCommand("select distinct(tno) from issueorder where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", txtOrder.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            lot.Add(dr.GetString(0))
        End While
        dr.Close()
        Dim ktpcsin, ktpcs, totalyd As Decimal
        Dim pnt, totpcs, tothPcnt As Integer
        For i As Integer = 0 To lot.Count - 1
            Dim tpcssin, tpcs As Integer
            Dim ktupcs As Decimal = 0
            Dim s As String = ""
            sz = ""
            ' Across all ids, each issue row's quantity is added to tpcssin. s keeps the len of
            ' the last row read, and sz takes the first non-empty paymode.
            cmd = New MySqlCommand("select quantity, len, paymode from issueorder where osno=@osno and tno=@tno", con)
            cmd.Parameters.AddWithValue("@osno", txtOrder.Text)
            cmd.Parameters.AddWithValue("@tno", lot(i))
            dr = cmd.ExecuteReader
            While dr.Read
                tpcssin += dr.GetValue(0)
                s = dr.GetString(1)
                If sz = "" Then sz = dr.GetString(2)
            End While
            dr.Close()
            ' Received pieces and weight are summed across all ids for this lot.
            cmd = New MySqlCommand("select quantity, weight from recieved where osno=@osno and tno=@tno", con)
            cmd.Parameters.AddWithValue("@osno", txtOrder.Text)
            cmd.Parameters.AddWithValue("@tno", lot(i))
            dr = cmd.ExecuteReader
            While dr.Read
                tpcs += dr.GetValue(0)
                ktupcs += dr.GetValue(1)
            End While
            dr.Close()
            If s = "M" Then
                calculateArea(sz, "Meter")
                s = "Sq.Mtr"
            ElseIf s = "F" Then
                calculateArea(sz, "Feet")
                s = "Sq.Ft"
            ElseIf s = "Y" Then
                calculateArea(sz, "Yard")
                s = "Sq.Yrd"
            ElseIf s = "I" Then
                calculateArea(sz, "Inch")
                s = "Sq.Inch"
            Else
                calculateArea(sz, "Piece")
                s = "Piece"
            End If
            ' After conversion, every unit except Piece is relabelled Sq.Mtr, so the yard step
            ' below treats it as square metres. Values already in Sq.Mtr pass through with their
            ' area unchanged.
            If ChkalMtr.Checked Then
                If s = "Sq.Ft" Then
                    cAREA = Format(cAREA, "0.000") / 9 * 0.836
                ElseIf s = "Sq.Inch" Then
                    cAREA = Format(cAREA, "0.000") / 1296 * 0.836
                ElseIf s = "Sq.Yrd" Then
                    cAREA = Format(cAREA, "0.000") * 0.836
                End If
                If s <> "Piece" Then s = "Sq.Mtr"
            End If
            ' Values labelled Sq.Yrd or Piece match no branch and keep their area.
            If chkalYd.Checked Then
                If s = "Sq.Mtr" Then
                    cAREA = Format(cAREA, "0.00") * 1.196
                ElseIf s = "Sq.Ft" Then
                    cAREA = Format(cAREA, "0.00") / 9
                ElseIf s = "Sq.Inch" Then
                    cAREA = Format(cAREA, "0.00") / 1296
                End If
            End If
            cAREA = Format(cAREA, "0.000")
            cmd = New MySqlCommand("select design, color, quality from sheetdetails where osno=@osno and tno=@tno", con)
            cmd.Parameters.AddWithValue("@osno", txtOrder.Text)
            cmd.Parameters.AddWithValue("@tno", lot(i))
            ' Only the first sheetdetails row of the lot is used.
            dr = cmd.ExecuteReader
            ' A lot without its sheetdetails row is listed with blank design, colour and quality.
            Dim found As Boolean = dr.Read()
            ' Row index i lines up with the lot index because the list was cleared and each lot
            ' adds exactly one row.
            list.Items.Add(txtOrder.Text)
            list.Items(i).SubItems.Add(If(found, dr.GetString(0), ""))
            list.Items(i).SubItems.Add(If(found, dr.GetString(1), ""))
            list.Items(i).SubItems.Add(sz)
            list.Items(i).SubItems.Add(If(found, dr.GetString(2), ""))
            dr.Close()
            ' Issued area and received area are each rounded to two decimals before being shown
            ' and totalled.
            Dim total As Decimal = Format(cAREA * tpcssin, "0.00")
            Dim totalk As Decimal = Format(cAREA * tpcs, "0.00")
            list.Items(i).SubItems.Add(total)
            list.Items(i).SubItems.Add(tpcssin)
            list.Items(i).SubItems.Add(tpcs)
            list.Items(i).SubItems.Add(tpcssin - tpcs)
            list.Items(i).SubItems.Add(ktupcs)
            ' The weight-per-area column shows 0 when there is no received area, instead of
            ' dividing by zero.
            list.Items(i).SubItems.Add(Format(If(totalk = 0, 0, ktupcs / totalk), "0.00"))
            ktpcsin += total
            ktpcs += totalk
            pnt += tpcssin
            totpcs += tpcs
            tothPcnt += tpcssin - tpcs
            totalyd += ktupcs
        Next
        ' The spacer row has a first column plus ten subitems, matching the eleven data columns.
        list.Items.Add("")
        For k As Integer = 1 To 10
            list.Items(list.Items.Count - 1).SubItems.Add("")
        Next
        Dim j As Integer = list.Items.Count
        list.Items.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("")
        list.Items(j).SubItems.Add("Total: ")
        list.Items(j).SubItems.Add(ktpcsin)
        list.Items(j).SubItems.Add(pnt)
        list.Items(j).SubItems.Add(totpcs)
        list.Items(j).SubItems.Add(tothPcnt)
        list.Items(j).SubItems.Add(totalyd)
        ' The overall ratio is total weight over total received area, and shows 0 when nothing was
        ' received.
        list.Items(j).SubItems.Add(Format(If(ktpcs = 0, 0, totalyd / ktpcs), "0.00"))
    End Function

End Class
