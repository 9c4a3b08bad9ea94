' Builds the design-and-size summary on the invoice workbook's "sheet2" from the packing list in
' Pac_No. The stdsiz2 staging table is emptied first. Each packing row's size text is then turned
' into a rounded "a X b" string and copied into stdsiz2 with its carpet number, quality and
' design. The staging table is then read back by quality, design and converted size, and each
' piece is looked up again in packingdetail for its rate and area. The sheet gets one row per
' size, a Total row per design, and a Grand Total row plus the amount in words. Nested readers
' each get their own connection (con, con2, con3, con4), since a MySQL connection carries one open
' reader at a time.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps must run in this order: clear stdsiz2, fill it, then read it back, so the sheet
    ''' shows only this packing list. Relies on xlWorkBook, Pac_No, Inv_No and odrno_dat being set
    ''' on the form. Also relies on components.con being open, since con is never opened or closed
    ''' here. Returns no value.
    ''' </summary>
    Function load_data_Size()

        Dim cmdsearch1 As New MySqlCommand
        Dim cmdsearch2 As MySqlCommand
        Dim cmdsearch5 As New MySqlCommand
        Dim cmdsearch8 As New MySqlCommand
        Dim query As String
        Dim ME_STDSIZ As List(Of String)
        Dim unit As String
        Dim No_of_pce As Integer
        Dim Cost As Decimal
        Dim AreaTotal As Decimal
        Dim Total As Decimal
        Dim sdrtop4 As MySqlDataReader
        Dim carpetno As List(Of String)
        Dim piece_area As Decimal
        Dim Amt1 As Decimal
        Dim sdrtop8 As MySqlDataReader
        Dim query5 As String
        Dim totalArea As Decimal
        Dim Total1 As Decimal
        Dim Allquality As New List(Of String)
        Dim quality1 As String
        Dim desgin As String
        Dim Area As Decimal
        Dim tmpArea1 As String
        Dim s As String
        Dim qualities As List(Of String)
        Dim quality As List(Of String)
        Dim noOfpk As Integer
        Dim pq As Decimal
        Dim pd As Decimal
        Dim qualityRange As String
        Dim totalStdsiz As String
        Dim Status As Boolean
        Dim cmdsearch11 As New MySqlCommand
        Dim TotalAmt As Decimal
        Dim tAmt As Decimal
        Dim Totalnew As Decimal
        Dim row_amount As Decimal
        Dim query8 As String
        Dim Gamt As Decimal
        Dim Garea As Decimal
        Dim grand_pcs As Integer
        Dim CA As String
        Dim Totalgrinv As String
        Dim c4 As Integer

        Dim cmdsearch As MySqlCommand
        Dim sdrtop17 As MySqlDataReader
        Dim testing As List(Of classPayReport)
        Dim Range As Integer
        Dim sdrtop18 As MySqlDataReader

        Dim sdrtop19 As MySqlDataReader

        No_of_pce = 0
        Area = 0
        totalArea = 0
        Total = 0
        row_amount = 0
        AreaTotal = 0
        piece_area = 0
        unit = ""
        quality1 = ""
        desgin = ""
        Cost = 0
        TotalAmt = 0
        Amt1 = 0
        noOfpk = 0
        qualityRange = ""
        Status = False
        totalStdsiz = ""
        testing = New List(Of classPayReport)


        Dim Grandtotalpcs As Integer = 0
        Dim Grandtotalarea As Decimal = 0
        Dim Grandtotalmon As Decimal = 0
        'fOR SIZE CONVERSION' 
        Dim ADE As String
        Dim dd As String

        'Get Size in Feet and Inch From the Packing List or Invoice . 


        Try
            TORVAVIK.components.con2.Open()
            ' Clears the staging table so the invoice holds only this packing list. A failed
            ' delete is passed on to the caller.
            query = "delete from stdsiz2"
            cmdsearch2 = New MySqlCommand(query, TORVAVIK.components.con2)
            cmdsearch2.ExecuteNonQuery()
            TORVAVIK.components.con2.Close()
        Catch ex As Exception
            TORVAVIK.components.con2.Close()
            Throw
        End Try




        query = "select * from packingdetail where packingListNo=@packingListNo order by quality ,size "
        cmdsearch = New MySqlCommand(query, TORVAVIK.components.con)
        cmdsearch.Parameters.AddWithValue("@packingListNo", Pac_No)
        sdrtop17 = cmdsearch.ExecuteReader
        Try
            While sdrtop17.Read
                ' Column 4 holds the size text, for example "8.5x5.8". Following the Feet and Inch
                ' comment above, the number after each dot is treated as inches by the rounding
                ' rules below.
                s = sdrtop17.GetString(4)
                Try
                    ADE = Nothing
                    pq = 0
                    pd = 0
                    ' Every character is scanned, so if there is more than one x or X the last one
                    ' wins. CA gets the text before it and dd the text after it.
                    For i As Integer = 1 To s.Length
                        If Mid(s, i, 1) = "x" Or Mid(s, i, 1) = "X" Then
                            dd = Mid(s, i + 1, s.Length)
                            CA = Mid(s, 1, i - 1)

                        End If
                    Next i
                    c4 = 0
                    For i As Integer = 1 To dd.Length


                        If Mid(dd, i, 1) = "." Then

                            pd = CDec(Mid(dd, 1, i - 1))

                            ' c4 is the whole number after the dot. 0 to 3 keeps the whole part,
                            ' because appending ".0" and converting back to Decimal changes
                            ' nothing. 4 to 7 adds 0.6, 8 to 11 adds 1, and 12 or more leaves only
                            ' the whole part. Example: "5.8" gives pd 5, c4 8, then pd 6.
                            c4 = CInt(Mid(dd, i + 1, dd.Length))
                            If c4 = 0 Then
                                pd = pd & ".0"
                            ElseIf c4 >= 0 And c4 <= 3 Then
                                pd = pd & ".0"
                            ElseIf c4 > 3 And c4 <= 7 Then
                                pd = pd + 0.6
                            ElseIf (c4 > 7 And c4 < 12) Then
                                pd = CDbl(pd) + 1
                            End If
                        End If
                    Next

                    ' Both are still 0 when dd had no dot, or when its whole part was 0. Then both
                    ' sides are read as plain numbers, so "5x8" gives pq 5 and pd 8.
                    If (pq = 0 And pd = 0) Then

                        pq = CDec(CA)
                        pd = CDec(dd)
                    End If
                    ' A plain number from CA stands only until the loop below finds a dot in CA,
                    ' which then replaces it.
                    If pq = 0 Then
                        pq = CDec(CA)
                    End If
                    For i As Integer = 1 To CA.Length


                        If Mid(CA, i, 1) = "." Then

                            pq = CDec(Mid(CA, 1, i - 1))

                            ' This side rounds more coarsely than pd. 0 to 6 keeps the whole part
                            ' and 7 to 11 adds 1, with no 0.6 step. So "8.5" stays 8 and "8.9"
                            ' becomes 9.
                            c4 = CInt(Mid(CA, i + 1, CA.Length))
                            If c4 = 0 Then
                                pq = pq & ".0"
                            ElseIf c4 >= 0 And c4 <= 6 Then
                                pq = pq & ".0"
                            ElseIf c4 > 6 And c4 <= 11 Then
                                pq = CDbl(pq) + 1
                            End If
                        End If
                    Next


                    'To covert size into 1 value'
                    pd = Format(pd, "0.0")
                    ' Format returns a one-decimal string, which converts back into the Decimal.
                    ' That keeps one decimal place, so 8 prints as 8.0 when joined below.
                    pq = Format(pq, "0.0")

                    ' The side after the x is written first. Tracing "8.5x5.8": pd becomes 6 and
                    ' pq 8, so ADE is "6.0 X 8.0". If any step above throws, the empty Catch
                    ' leaves ADE as Nothing.
                    ADE = pd & " X " & pq

                Catch ex As Exception


                End Try

                'end of size conversion for value added part
                If ADE <> "" Then
                    ADE = ADE
                Else
                    ' Reached when ADE is Nothing or empty, because Visual Basic treats Nothing as
                    ' equal to "". A size that failed to convert is therefore staged exactly as
                    ' written.
                    ADE = s
                End If
                'End of size conversion
                TORVAVIK.components.con1.Open()
                Try
                    ' This is a positional insert: staging columns 0 to 4 get packingdetail
                    ' columns 5 and 4, the converted size, then columns 1 and 2. Later reads
                    ' depend on this order, taking column 0 as the carpet number and column 2 as
                    ' the converted size.
                    query5 = "insert into stdsiz2 values(@p1,@p2,@p3,@p4,@p5)"
                    cmdsearch1 = New MySqlCommand(query5, TORVAVIK.components.con1)
                    cmdsearch1.Parameters.AddWithValue("@p1", sdrtop17.GetValue(5).ToString())
                    cmdsearch1.Parameters.AddWithValue("@p2", sdrtop17.GetValue(4).ToString())
                    cmdsearch1.Parameters.AddWithValue("@p3", ADE)
                    cmdsearch1.Parameters.AddWithValue("@p4", sdrtop17.GetValue(1).ToString())
                    cmdsearch1.Parameters.AddWithValue("@p5", sdrtop17.GetValue(2).ToString())
                    cmdsearch1.ExecuteNonQuery()
                Catch ex As Exception
                    ' A failed insert is retried once on a freshly reopened con1. A second failure
                    ' reaches the outer Catch, which closes the reader and con1 and rethrows.
                    TORVAVIK.components.con1.Close()
                    TORVAVIK.components.con1.Open()


                    query5 = "insert into stdsiz2 values(@p1,@p2,@p3,@p4,@p5)"
                    cmdsearch1 = New MySqlCommand(query5, TORVAVIK.components.con1)
                    cmdsearch1.Parameters.AddWithValue("@p1", sdrtop17.GetValue(5).ToString())
                    cmdsearch1.Parameters.AddWithValue("@p2", sdrtop17.GetValue(4).ToString())
                    cmdsearch1.Parameters.AddWithValue("@p3", ADE)
                    cmdsearch1.Parameters.AddWithValue("@p4", sdrtop17.GetValue(1).ToString())
                    cmdsearch1.Parameters.AddWithValue("@p5", sdrtop17.GetValue(2).ToString())
                    cmdsearch1.ExecuteNonQuery()
                End Try
                TORVAVIK.components.con1.Close()
                ADE = ""

            End While

            sdrtop17.Close()
        Catch ex As Exception
            sdrtop17.Close()
            TORVAVIK.components.con1.Close()
            Throw
        End Try


        'This Part is to Fetch data from the view created /temporary Stored Data from the Varified Packing List to Make invoice
        Dim x As Integer = 0
        quality = New List(Of String)
        ME_STDSIZ = New List(Of String)
        qualities = New List(Of String)
        carpetno = New List(Of String)

        ' Data rows start at sheet row 10, under the headings in row 9. Range then moves down one
        ' row for each size row and each design total.
        Range = 10
        Total1 = 0

        xlWorkSheet = xlWorkBook.Worksheets("sheet2")
        xlWorkSheet.Cells(3, 2) = TORVAVIK.components.CompanyNam
        xlWorkSheet.Cells(4, 2) = TORVAVIK.components.CompanyAddress1
        xlWorkSheet.Cells(6, 2) = "Invoice No " & Inv_No
        xlWorkSheet.Cells(9, 2) = "Quality          Design          Size"
        xlWorkSheet.Cells(9, 3) = "Pcs"
        xlWorkSheet.Cells(9, 4) = "Area"
        xlWorkSheet.Cells(9, 5) = "Rate"
        xlWorkSheet.Cells(9, 6) = "Amount"


        qualities.Clear()
        ' Qualities come back sorted. An error while reading them is not rethrown, so the loop
        ' below sees only the qualities read so far.
        query8 = "select distinct (quality) from stdsiz2 order by quality "
        cmdsearch8 = New MySqlCommand(query8, TORVAVIK.components.con)
        sdrtop8 = cmdsearch8.ExecuteReader
        Try
            While sdrtop8.Read
                qualities.Add(sdrtop8.GetString(0))
            End While

            sdrtop8.Close()
        Catch ex As Exception
            sdrtop8.Close()
        End Try

        For x = 0 To qualities.Count - 1


            query8 = "select distinct (design) from stdsiz2 where quality =@quality order by design "
            cmdsearch8 = New MySqlCommand(query8, TORVAVIK.components.con)
            cmdsearch8.Parameters.AddWithValue("@quality", qualities(x))
            sdrtop8 = cmdsearch8.ExecuteReader


            Try
                While sdrtop8.Read
                    ' con2 is opened for each design and closed after that design's sizes. This
                    ' keeps the sizes reader off con, where the designs reader is still open.
                    TORVAVIK.components.con2.Open()

                    query5 = "select distinct (stdsiz) from stdsiz2 where quality =@quality and design =@design order by stdsiz "
                    cmdsearch = New MySqlCommand(query5, TORVAVIK.components.con2)
                    cmdsearch.Parameters.AddWithValue("@quality", qualities(x))
                    cmdsearch.Parameters.AddWithValue("@design", sdrtop8.GetString(0))
                    sdrtop19 = cmdsearch.ExecuteReader
                    Try
                        While sdrtop19.Read

                            TORVAVIK.components.con3.Open()
                            ' Fetches every staged piece with this quality, design and converted
                            ' size on con3. Together they make one sheet row.
                            query5 = "select * from stdsiz2 where quality =@quality and design =@design and stdsiz =@stdsiz"
                            cmdsearch5 = New MySqlCommand(query5, TORVAVIK.components.con3)
                            cmdsearch5.Parameters.AddWithValue("@quality", qualities(x))
                            cmdsearch5.Parameters.AddWithValue("@design", sdrtop8.GetString(0))
                            cmdsearch5.Parameters.AddWithValue("@stdsiz", sdrtop19.GetString(0))
                            sdrtop4 = cmdsearch5.ExecuteReader()
                            ' These counters restart for every size row. Gamt, Garea and grand_pcs
                            ' run across the whole invoice.
                            No_of_pce = 0
                            Area = 0
                            Cost = 0
                            AreaTotal = 0
                            tmpArea1 = ""
                            quality1 = ""
                            row_amount = 0

                            Try
                                ' Each staged piece is matched back to packingdetail by its carpet
                                ' number, column 0, on con4. con4 is opened and closed once per
                                ' piece.
                                While sdrtop4.Read
                                    Status = False
                                    TORVAVIK.components.con4.Open()
                                    query5 = "select size,description,rate,quality,design from packingdetail where carpetno =@carpetno"
                                    cmdsearch11 = New MySqlCommand(query5, TORVAVIK.components.con4)
                                    cmdsearch11.Parameters.AddWithValue("@carpetno", sdrtop4.GetString(0))
                                    sdrtop18 = cmdsearch11.ExecuteReader()
                                    While sdrtop18.Read

                                        unit = sdrtop18.GetString(1)

                                        unit = unit.Trim

                                        Status = True

                                        ' Maps the one-letter unit code in the description column
                                        ' to the word passed to calculateArea. Any other code
                                        ' passes through trimmed but otherwise unchanged.
                                        If unit = "M" Then
                                            unit = "Meter"
                                        ElseIf unit = "F" Then
                                            unit = "Feet"
                                        ElseIf unit = "I" Then
                                            unit = "Inch"
                                        ElseIf unit = "Y" Then
                                            unit = "Yard"
                                        ElseIf unit = "P" Then
                                            unit = "Peice"
                                        End If
                                        No_of_pce = No_of_pce + 1
                                        quality1 = sdrtop18.GetString(3)
                                        desgin = sdrtop18.GetString(4)
                                        ' calculateArea hands back its result through the shared
                                        ' field components.cAREA. cAREA therefore has to be read
                                        ' right after this call, before the next piece overwrites
                                        ' it.
                                        TORVAVIK.components.calculateArea(sdrtop18.GetString(0), unit)

                                        totalStdsiz = sdrtop4.GetString(2)
                                        ' Only the last piece's rate reaches the Rate column,
                                        ' while the amount uses each piece's own rate.
                                        Cost = sdrtop18.GetValue(2)
                                        AreaTotal = AreaTotal + TORVAVIK.components.cAREA
                                        piece_area = TORVAVIK.components.cAREA
                                        Try
                                            ' The row amount sums rate times area over the row's
                                            ' pieces. For example, two pieces of area 48 at rate
                                            ' 10 give 960. Errors in the multiplication are
                                            ' ignored.
                                            Total = Total + ((Cost) * (piece_area))
                                            row_amount = row_amount + ((Cost) * (piece_area))

                                        Catch ex As Exception


                                        End Try
                                        ' Only the first packingdetail row found for each staged
                                        ' piece's carpet number is counted.
                                        Exit While
                                    End While

                                    sdrtop18.Close()
                                    TORVAVIK.components.con4.Close()
                                End While
                                TORVAVIK.components.con3.Close()
                                sdrtop4.Close()

                            Catch ex As Exception
                                If sdrtop18 IsNot Nothing AndAlso Not sdrtop18.IsClosed Then sdrtop18.Close()
                                TORVAVIK.components.con4.Close()
                                TORVAVIK.components.con3.Close()
                                sdrtop4.Close()
                                Throw
                            End Try
                            Cost = Cost

                            totalArea = Total
                            totalArea = Format(totalArea, "0.00")
                            No_of_pce = No_of_pce

                            Area = AreaTotal
                            tmpArea1 = quality1 & "  " & desgin & "  " & totalStdsiz
                            Totalnew = totalArea
                            tAmt = row_amount
                            Gamt = Gamt + tAmt
                            grand_pcs = grand_pcs + No_of_pce
                            Garea = Garea + AreaTotal
                            Grandtotalpcs = Grandtotalpcs + No_of_pce
                            ' Grandtotalpcs is Integer. Grandtotalarea and Grandtotalmon are
                            ' Decimal, so design subtotals keep decimals, as Garea and Gamt do.
                            Grandtotalarea = Grandtotalarea + AreaTotal
                            Grandtotalmon = Grandtotalmon + row_amount
                            ' Column 2 holds the quality, design and size text, column 3 the piece
                            ' count, 4 the area, 5 the rate and 6 the amount. quality1 comes from
                            ' the last piece looked up and is blank when no piece matched.
                            xlWorkSheet.Cells(Range, 2) = tmpArea1
                            xlWorkSheet.Cells(Range, 3) = No_of_pce
                            xlWorkSheet.Cells(Range, 4) = Area
                            xlWorkSheet.Cells(Range, 5) = Cost
                            xlWorkSheet.Cells(Range, 6) = tAmt
                            Range = Range + 1
                            Status = False
                            No_of_pce = 0
                            totalArea = 0
                            AreaTotal = 0
                            unit = ""
                            Cost = 0
                            TotalAmt = 0
                            Total = 0
                            row_amount = 0

                        End While
                        sdrtop19.Close()
                        TORVAVIK.components.con2.Close()

                    Catch ex As Exception
                        sdrtop19.Close()
                        TORVAVIK.components.con2.Close()
                        Throw
                    End Try
                    ' The design subtotal row is written after all sizes of the design, from the
                    ' Grandtotal counters. Those counters are then zeroed so the next design
                    ' starts from nothing. The design name shown is the last one read from
                    ' packingdetail.
                    xlWorkSheet.Cells(Range, 1) = "Total"
                    xlWorkSheet.Cells(Range, 2) = "          " & desgin
                    xlWorkSheet.Cells(Range, 3) = Grandtotalpcs
                    xlWorkSheet.Cells(Range, 4) = Grandtotalarea
                    xlWorkSheet.Cells(Range, 5) = ""
                    xlWorkSheet.Cells(Range, 6) = Grandtotalmon
                    Grandtotalpcs = 0
                    Grandtotalarea = 0
                    Grandtotalmon = 0
                    Range = Range + 1
                End While

                sdrtop8.Close()
            Catch ex As Exception
                sdrtop8.Close()
                Throw
            End Try

        Next

        ' The order number goes into header row 7, whatever the final value of Range.
        xlWorkSheet.Cells(7, 3) = "Order No" & odrno_dat
        ' Skips a row, leaving a blank line between the last design total and the grand total.
        Range = Range + 1
        xlWorkSheet.Cells(Range, 2) = "Grand Total"
        xlWorkSheet.Cells(Range, 3) = grand_pcs
        xlWorkSheet.Cells(Range, 4) = Garea
        ' The average rate is total amount over total area. Garea of 0, when no pieces were
        ' staged, leaves the cell empty.
        If Garea <> 0 Then
            xlWorkSheet.Cells(Range, 5) = (Gamt / Garea)
        End If
        xlWorkSheet.Cells(Range, 6) = Gamt


        'For Bottom Total Amount In in final inv
        Range = Range + 1

        ' Gamt is turned into text by assigning it to the String totalStdsiz. TextNumber then
        ' produces the amount in words, which goes on the last row.
        totalStdsiz = Gamt
        Totalgrinv = TORVAVIK.components.TextNumber(totalStdsiz)
        xlWorkSheet.Cells(Range, 2) = "Amt " & Totalgrinv & "Only"
    End Function
End Class
