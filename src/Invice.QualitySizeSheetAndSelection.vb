' Builds a quality-and-size summary on the workbook's "sheet3" for the packing list picked in
' ListView2, and loads the buyer's template text for the same pick. ListView2_SelectedIndexChanged
' copies the selected row into the shared fields Pac_No, Inv_No, buyer_code and odrno_dat, which
' load_data_Size2 and lod_buyer_data then read, so a row must be selected before either runs.
' load_data_Size2 refills the stdsiz2 table with one standardized size per packingdetail row. It
' then groups the rows by quality and standardized size, writing pieces, area, rate and amount
' rows, per-quality totals and a grand total. Both functions execute commands on con without
' opening it, so con must already be open, while con1 and con2 are opened and closed around each
' use inside load_data_Size2.
Imports Microsoft.Office.Interop
Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hidden by ListView2_DoubleClick whenever Panel1 is shown.
    ''' </summary>
    Friend WithEvents Panel15 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Returns no value; its result is the sheet content and the stdsiz2 rows. Each call first
    ''' empties stdsiz2, and a failed delete is swallowed, so the inserts still go ahead. xlWorkBook
    ''' must be open and hold a sheet named "sheet3".
    ''' </summary>
    Function load_data_Size2()
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd4 As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim value As Decimal
        Dim avg As Decimal
        Dim tot_area As Decimal
        Dim i As Integer
        Dim at As Decimal
        Dim bt As Boolean
        Dim j As Integer
        Dim x As Integer
        Dim L As Decimal
        Dim B As Decimal
        Dim y As Integer
        Dim A1 As String
        Dim A2 As String
        Dim k As Integer
        Dim tarea As Decimal
        Dim group_amount As Decimal
        Dim first_dim As Decimal
        Dim second_dim As Decimal
        Dim s As String
        Dim numchar As String
        Dim txtamt As String
        Dim qualArr As New List(Of String)
        Dim size1 As String
        Dim size2 As String
        Dim tstring As String
        Dim xarea As Decimal
        Dim tstringx As String
        Dim ml As Integer
        Dim r As Integer
        Dim xx As String
        Dim xxx As String
        Dim workSheetNumber As Integer
        Dim RangeCnt As Excel.Range
        Dim xtrate As Decimal
        Dim amt As Decimal
        Dim avgamt As Decimal
        Dim amt_GTotal As Decimal
        Dim tarea_gtotal As Decimal
        Dim pcsstring_GTotal As Integer
        Dim pcsstring_ttl As Integer
        Dim tarea_ttl As Decimal
        Dim amt_ttl As Decimal
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim dr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim dr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim cmd3 As MySql.Data.MySqlClient.MySqlCommand
        Dim _listPayReport As List(Of classPayReport)
        Dim qualq As New List(Of String)
        ' Carpet numbers already counted in this call. A carpet reached through more than one
        ' stdsiz2 row is counted once, under the first group that reaches it.
        Dim doneCarpets As New List(Of String)
        Dim RangeCnt3 As Excel.Range
        Dim metarialType As String
        ml = 0
        value = 0
        tot_area = 0
        avg = 0
        y = 0
        tarea = 0
        xtrate = 0
        at = 0
        L = 0
        bt = False
        A1 = ""
        A2 = ""
        group_amount = 0
        xarea = 0
        metarialType = ""
        _listPayReport = New List(Of classPayReport)
        Dim qry2, qry, qry3, qry4 As String
        Dim lst_stdsize As List(Of String)
        Dim ssize As String
        Dim txphrase As String
        txphrase = ""
        Try
            con2.Open()
            Dim deletestdsiz2 As String = "delete from stdsiz2"
            Dim deletecmd As New MySql.Data.MySqlClient.MySqlCommand(deletestdsiz2, con2)
            deletecmd.ExecuteNonQuery()
            con2.Close()
        Catch ex As Exception
            con2.Close()
        End Try
        ' Rows come ordered by quality and size. Column 4 is the size text parsed below, and
        ' columns 5, 1 and 2 are copied into stdsiz2 as they stand.
        qry = "select * from packingdetail where packingListNo=@packingListNo order by quality ,size "
        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(qry, con)
        cmd1.Parameters.AddWithValue("@packingListNo", Pac_No)
        dr1 = cmd1.ExecuteReader
        Try
            While dr1.Read
                s = dr1.GetString(4)
                Try
                    tstring = Nothing
                    tstringx = Nothing
                    first_dim = 0
                    second_dim = 0
                    size1 = s
                    ' Splits the size at its x. The loop does not stop at a match, so the last x
                    ' or X wins: A2 gets the text before it and tstringx the text after it.
                    For i = 1 To size1.Length
                        If Mid(size1, i, 1) = "x" Or Mid(size1, i, 1) = "X" Then
                            tstringx = Mid(size1, i + 1, size1.Length)
                            A2 = Mid(size1, 1, i - 1)

                        End If
                    Next

                    j = 0
                    ' For the second part, the whole number before the dot is kept, and the digits
                    ' after the dot are read as an integer j. A j of 0 to 3 is dropped, 4 to 7
                    ' adds 0.6, and 8 to 11 adds 1, so "8.05" gives 8.6 and "8.10" gives 9. A j of
                    ' 12 or more keeps only the whole part. The & ".0" lines convert through text
                    ' and leave the value unchanged.
                    For i = 1 To tstringx.Length
                        If Mid(tstringx, i, 1) = "." Then
                            second_dim = CDec(Mid(tstringx, 1, i - 1))
                            j = Mid(tstringx, i + 1, tstringx.Length)
                            If j = 0 Then
                                second_dim = second_dim & ".0"

                            Else
                                If j >= 0 And j <= 3 Then
                                    second_dim = second_dim & ".0"

                                Else

                                    If j > 3 And j <= 7 Then
                                        second_dim = second_dim + 0.6


                                    Else
                                        If j > 7 And j < 12 Then

                                            second_dim = second_dim + 1.0
                                        End If
                                    End If

                                End If

                            End If
                        End If
                    Next
                    ' first_dim is still 0 here, so this runs only when the second part had no dot or
                    ' rounded to 0. Both parts are then taken as plain numbers, so "5x8" gives
                    ' first_dim 5 and second_dim 8.
                    If first_dim = 0 And second_dim = 0 Then
                        first_dim = CDec(A2)
                        second_dim = CDec(tstringx)
                    End If
                    ' Gives first_dim a starting value from A2; when A2 has a dot, the loop below
                    ' replaces it.
                    If first_dim = 0 Then
                        first_dim = CDec(A2)
                    End If

                    ' The first part uses other bands, with no half step: a j of 0 to 6 is dropped
                    ' and 7 to 11 adds 1. So "5.08" gives 6 and "5.06" gives 5.
                    For i = 1 To A2.Length
                        If Mid(A2, i, 1) = "." Then
                            first_dim = CDec(Mid(A2, 1, i - 1))
                            j = Mid(A2, i + 1, A2.Length)
                            If j = 0 Then
                                first_dim = first_dim & ".0"

                            Else
                                If j >= 0 And j <= 6 Then
                                    first_dim = first_dim & ".0"

                                Else

                                    If j > 6 And j <= 11 Then
                                        first_dim = first_dim + 1.0


                                    End If
                                End If

                            End If
                        End If
                    Next

                    ' Both parts are set to one decimal, and the second part is written first, so
                    ' "5.08x8.05" becomes "8.6 X 6.0".
                    second_dim = Format(second_dim, "0.0")
                    first_dim = Format(first_dim, "0.0")
                    tstring = second_dim & " X " & first_dim

                Catch ex As Exception

                End Try
                ' Any failure above leaves tstring as Nothing, which VB compares as equal to "",
                ' so the raw size text is stored instead. A size with no x fails this way, because
                ' tstringx stays Nothing.
                If tstring <> "" Then
                    tstring = tstring

                Else
                    tstring = s
                End If
                con1.Open()
                Try
                    ' Values go in table column order. The first column is later used as the
                    ' carpet number to look up packingdetail, and the third holds the standardized
                    ' size shown on the sheet.
                    qry2 = "insert into stdsiz2 values(@v1,@v2,@v3,@v4,@v5)"
                    cmd = New MySql.Data.MySqlClient.MySqlCommand(qry2, con1)
                    cmd.Parameters.AddWithValue("@v1", dr1.GetValue(5).ToString())
                    cmd.Parameters.AddWithValue("@v2", dr1.GetValue(4).ToString())
                    cmd.Parameters.AddWithValue("@v3", tstring)
                    cmd.Parameters.AddWithValue("@v4", dr1.GetValue(1).ToString())
                    cmd.Parameters.AddWithValue("@v5", dr1.GetValue(2).ToString())
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' This retries once on a reopened connection. A second failure leaves through
                    ' the outer catch, which ends the read loop and shows the error, so no
                    ' sheet is built from a partial set.
                    con1.Close()
                    con1.Open()
                    qry2 = "insert into stdsiz2 values(@v1,@v2,@v3,@v4,@v5)"
                    cmd = New MySql.Data.MySqlClient.MySqlCommand(qry2, con1)
                    cmd.Parameters.AddWithValue("@v1", dr1.GetValue(5).ToString())
                    cmd.Parameters.AddWithValue("@v2", dr1.GetValue(4).ToString())
                    cmd.Parameters.AddWithValue("@v3", tstring)
                    cmd.Parameters.AddWithValue("@v4", dr1.GetValue(1).ToString())
                    cmd.Parameters.AddWithValue("@v5", dr1.GetValue(2).ToString())
                    cmd.ExecuteNonQuery()
                End Try
                con1.Close()
                tstring = ""
            End While
            dr1.Close()
        Catch ex As Exception
            dr1.Close()
            con1.Close()
            MsgBox(ex.Message)
            Exit Function
        End Try
        pcsstring_ttl = 0
        tarea_ttl = 0
        amt_ttl = 0
        k = 0
        qualArr = New List(Of String)
        lst_stdsize = New List(Of String)
        lst_stdsize.Clear()



        ' Builds the quality list for the outer loop from the rows just written to stdsiz2.
        qry3 = "select distinct (quality) from stdsiz2 order by quality "
        cmd2 = New MySql.Data.MySqlClient.MySqlCommand(qry3, con)
        dr2 = cmd2.ExecuteReader()
        Try
            While dr2.Read()
                lst_stdsize.Add(dr2.GetString(0))
            End While

            dr2.Close()
        Catch ex As Exception
            dr2.Close()
        End Try

        ' Data rows start at row 10, under the column headers on row 9.
        r = 10
        B = 0

        xlWorkSheet = xlWorkBook.Worksheets("sheet3")

        xlWorkSheet.Cells(3, 2) = CompanyNam
        xlWorkSheet.Cells(4, 2) = CompanyAddress1

        xlWorkSheet.Cells(6, 2) = "Invoice No" & Inv_No

        xlWorkSheet.Cells(9, 2) = "Quality          Size "
        xlWorkSheet.Cells(9, 3) = "Pcs"
        xlWorkSheet.Cells(9, 4) = "Area"
        xlWorkSheet.Cells(9, 5) = "Rate"
        xlWorkSheet.Cells(9, 6) = "Amount"

        ' For each quality, this writes one sheet row per standardized size and then a Total row.
        ' The per-quality totals reset after that row, while the grand totals keep running.
        For k = 0 To lst_stdsize.Count - 1
            ssize = ""

            qry4 = "select distinct (stdsiz) from stdsiz2 where quality =@quality order by stdsiz "
            cmd2 = New MySql.Data.MySqlClient.MySqlCommand(qry4, con)
            cmd2.Parameters.AddWithValue("@quality", lst_stdsize(k))
            dr2 = cmd2.ExecuteReader()
            Try
            ' Handles one standardized size within the quality. Each stdsiz2 row found for it is
            ' one carpet, whose packingdetail rows are summed into a single sheet row.
            While dr2.Read()
                ssize = dr2.GetString(0)
                con2.Open()
                qry = "select * from stdsiz2  where stdsiz =@stdsiz and quality =@quality"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qry, con2)
                cmd.Parameters.AddWithValue("@stdsiz", dr2.GetString(0))
                cmd.Parameters.AddWithValue("@quality", lst_stdsize(k))
                dr = cmd.ExecuteReader
                ' Group counters start fresh for each standardized size.
                ml = 0
                tarea = 0
                tot_area = 0
                group_amount = 0
                txtamt = ""
                metarialType = ""
                xtrate = 0
                While dr.Read
                    bt = False
                    If doneCarpets.Contains(dr.GetString(0)) Then Continue While
                    doneCarpets.Add(dr.GetString(0))

                    con1.Open()

                    ' Every packingdetail row for this carpet number counts. Each adds one piece
                    ' to ml, its area to tarea and rate times area to the amounts.
                    qry2 = "select size,description,rate,quality from packingdetail where carpetno =@carpetno"
                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(qry2, con1)
                    cmd1.Parameters.AddWithValue("@carpetno", dr.GetString(0))
                    dr1 = cmd1.ExecuteReader

                    While dr1.Read
                        A2 = dr1.GetString(1)
                        A2 = A2.Trim()
                        bt = True

                        ' Turns the one-letter description codes into the unit words passed to
                        ' calculateArea; any other text is passed on unchanged.
                        If A2 = "M" Then
                            A2 = "Meter"
                        Else
                            If A2 = "F" Then
                                A2 = "Feet"
                            Else
                                If A2 = "I" Then

                                    A2 = "Inch"
                                Else
                                    If A2 = "Y" Then
                                        A2 = "Yard"
                                    Else
                                        If A2 = "P" Then
                                            A2 = "Peice"
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ml = ml + 1
                        metarialType = dr1.GetString(3)
                        ' calculateArea is given this row's size and unit word, and cAREA is then
                        ' read as that row's area.
                        calculateArea(dr1.GetString(0), A2)
                        txphrase = dr.GetString(2)
                        ' xtrate keeps only the latest rate, so the Rate cell shows the last
                        ' carpet row read in the group, not an average.
                        xtrate = CDec(dr1.GetValue(2))
                        tarea = tarea + cAREA
                        xarea = cAREA

                        Try
                            ' The amount is rate times area; for example, rate 12.5 and area 6 add
                            ' 75 to the group.
                            value = value + (xtrate * xarea)
                            group_amount = group_amount + (xtrate * xarea)
                        Catch ex As Exception

                        End Try

                    End While
                    dr1.Close()
                    con1.Close()
                End While
                con2.Close()
                dr.Close()
                xtrate = xtrate
                avg = value
                avg = Format(avg, "0.00")

                ml = ml
                tot_area = tarea
                ' The description cell joins the last material type read with the standardized
                ' size from the third stdsiz2 column.
                txtamt = metarialType & "  " & txphrase
                avgamt = avg
                amt = group_amount
                amt_GTotal = amt_GTotal + amt
                pcsstring_GTotal = pcsstring_GTotal + ml
                tarea_gtotal = tarea_gtotal + tarea
                pcsstring_ttl = pcsstring_ttl + ml
                tarea_ttl = tarea_ttl + tarea
                amt_ttl = amt_ttl + group_amount
                xlWorkSheet.Cells(r, 2) = txtamt
                xlWorkSheet.Cells(r, 3) = ml
                xlWorkSheet.Cells(r, 4) = tot_area
                xlWorkSheet.Cells(r, 5) = xtrate
                xlWorkSheet.Cells(r, 6) = amt
                r = r + 1
            End While
            Catch ex As Exception
                dr1.Close()
                con1.Close()
                If dr IsNot Nothing Then dr.Close()
                con2.Close()
                dr2.Close()
                Throw
            End Try
            dr2.Close()
            ' Writes the Total row for the quality; its label uses the material type of the last
            ' carpet row read.
            xlWorkSheet.Cells(r, 1) = "Total"
            xlWorkSheet.Cells(r, 2) = "          " & metarialType
            xlWorkSheet.Cells(r, 3) = pcsstring_ttl
            xlWorkSheet.Cells(r, 4) = tarea_ttl
            xlWorkSheet.Cells(r, 5) = ""
            xlWorkSheet.Cells(r, 6) = amt_ttl

            pcsstring_ttl = 0
            tarea_ttl = 0
            amt_ttl = 0
            r = r + 1
        Next
        ' Leaves one blank row before the grand total.
        r = r + 1
        xlWorkSheet.Cells(r, 2) = "Grand Total"
        xlWorkSheet.Cells(r, 3) = pcsstring_GTotal
        xlWorkSheet.Cells(r, 4) = tarea_gtotal
        ' The rate cell here is total amount over total area, so 750 over 60 gives 12.5. With no
        ' area at all, this Decimal division throws DivideByZeroException.
        xlWorkSheet.Cells(r, 5) = (amt_GTotal / tarea_gtotal)
        xlWorkSheet.Cells(r, 6) = amt_GTotal

        r = r + 1
        xlWorkSheet.Cells(7, 2) = "Order No " & odrno_dat

        ' The grand amount goes to TextNumber as text, and its result fills the amount-in-words
        ' line under the grand total.
        numchar = amt_GTotal
        s = TextNumber(numchar)
        xlWorkSheet.Cells(r, 2) = "Amt " & s & "Only"

        bt = False
        ml = 0
        value = 0
        avg = 0
        tarea = 0
        A2 = ""
        xtrate = 0
        at = 0
        group_amount = 0

    End Function
    ''' <summary>
    ''' Buyer template text, filled by lod_buyer_data from columns 1 to 14 of the matching
    ''' BuyerTemplates row; the last three fields here are not among those it sets.
    ''' </summary>
    Dim txtExporter As String
    Dim txtBuyerIfOther As String
    Dim txtConsignee As String
    Dim txtExporterRef As String
    Dim txtNotifyAddress As String
    Dim txtPreCarriageBy As String
    Dim txtPlaceOfReceipt As String
    Dim txtCountryOfOrgin As String
    Dim txtCountryOfFinal As String
    Dim txtvesselfilghtno As String
    Dim txtportofloading As String
    Dim txtportofdischarge As String
    Dim txtfinaldestination As String
    Dim txtTermOfPayment As String
    Dim txtMarksNo As String
    Dim txtKindsOfPackage As String
    Dim txtDescriptionOfGoods As String
    ''' <summary>
    ''' Shows Panel1, hides Panel15 and resets its inputs: six text boxes are hidden, three are set
    ''' to "0" and five check boxes are cleared.
    ''' </summary>
    Private Sub ListView2_DoubleClick(sender As Object, e As EventArgs) Handles ListView2.DoubleClick
        Panel1.Visible = True
        Panel15.Visible = False

        TextBox1.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox6.Visible = False
        TextBox5.Visible = False
        TextBox4.Visible = False


        TextBox1.Text = 0
        TextBox2.Text = 0
        TextBox3.Text = 0


        CheckBox5.Checked = False
        CheckBox4.Checked = False
        CheckBox3.Checked = False
        CheckBox2.Checked = False
        CheckBox1.Checked = False

    End Sub
    ''' <summary>
    ''' Copies the selected row into the shared fields read by load_data_Size2 and lod_buyer_data.
    ''' With several rows selected, the last index in the loop wins.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView2.SelectedIndexChanged
        Dim i As Integer = 0
        indexes = ListView2.SelectedIndices
        For Each index As Integer In indexes
            i = index
            buyer_code = ListView2.Items(i).SubItems(2).Text
            Pac_No = ListView2.Items(i).SubItems(0).Text
            Inv_No = ListView2.Items(i).SubItems(1).Text
            odrno_dat = ListView2.Items(i).SubItems(3).Text
            list_osno = ListView2.Items(i).Tag
        Next
    End Sub

    ''' <summary>
    ''' Looks up the template for buyer_code and fills the buyer fields above. It reads through con,
    ''' which must already be open.
    ''' </summary>
    Function lod_buyer_data()

        Dim qry As String = "select * from BuyerTemplates where Buyercode=@Buyercode"
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@Buyercode", buyer_code)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader


        Try
            ' With more than one template row for the buyer, the last row read wins. With no row,
            ' the fields keep their earlier values and a message is shown.
            If dr.HasRows() = True Then

                While dr.Read()
                    txtExporter = dr.GetString(1)
                    txtBuyerIfOther = dr.GetString(2)
                    txtConsignee = dr.GetString(3)
                    txtExporterRef = dr.GetString(4)
                    txtNotifyAddress = dr.GetString(5)

                    txtPreCarriageBy = dr.GetString(6)
                    txtPlaceOfReceipt = dr.GetString(7)
                    txtCountryOfOrgin = dr.GetString(8)
                    txtCountryOfFinal = dr.GetString(9)
                    txtvesselfilghtno = dr.GetString(10)

                    txtportofloading = dr.GetString(11)
                    txtportofdischarge = dr.GetString(12)
                    txtfinaldestination = dr.GetString(13)
                    txtTermOfPayment = dr.GetString(14)
                End While
                dr.Close()
            Else
                MsgBox("Buyer Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If

        Catch ex As Exception
            ' Any read error lands here, and fields assigned before the failing column keep their
            ' new values.
            MsgBox("Buyer Detail could not be read: " & ex.Message, MsgBoxStyle.Exclamation, "Data Not Found!")
        Finally
            dr.Close()
        End Try

    End Function
End Class
