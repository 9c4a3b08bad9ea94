' Builds an order-balance spreadsheet for one buyer's orders, or for a single order, by filling an
' Excel template with data from MySQL tables. Each sheet row stands for one numbered piece. The
' method first gathers the matching order numbers. It then makes one pass that writes a base row
' for every number in each sheetdetails start-to-end range, and it records those numbers in a
' list. Three later passes reset the row pointer to 5 and walk the same numbers in the same order,
' overwriting placeholder columns 11 to 16 with loom issue, receipt and packing details, so row j
' is expected to stay matched to number k. Finally the workbook is shown, saved under a
' timestamped name, and its COM references are released.
Imports MySql.Data.MySqlClient

Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function printIV_byrcode()
        ' Nothing below assigns obj, so the Return at the end gives Nothing.
        Dim obj As Object
        Dim rdr1 As MySqlDataReader
        ' Holds every number expanded from the sheetdetails ranges in pass one, in the order the
        ' rows were written. Later passes take its first and last entries as loop bounds and use
        ' Contains to skip numbers in between that no range produced.
        Dim totalproduction As New List(Of Int32)
        Dim cmd, cmd1, cmd2 As MySqlCommand

        Dim startbale As Int32
        Dim k, z As Int32
        Dim x As Int32

        Dim recd As Boolean

        Dim endcarpetno As Int32
        Dim pod As String
        Dim j As Int32

        Dim pltno As String
        Dim reclist As New List(Of String)
        Dim rdr2, rdr3 As MySqlDataReader

        Dim startshadeno, endshadeno, shadeno As Int32

        Dim temp As Int32

        Dim excelapp As Microsoft.Office.Interop.Excel.Application
        Dim excelworkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim excelsheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim cq As String

        excelapp = New Microsoft.Office.Interop.Excel.Application()

        ' Open throws if the template is not under the startup folder, and it does so before any
        ' query runs.
        excelworkBook = excelapp.Workbooks.Open(Application.StartupPath() + "\Common Files\ReportToExcel\Ordbal_reportII.xls")

        excelsheet = CType(excelworkBook.Worksheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
        excelsheet.Cells(1, 1) = CompanyNam
        excelsheet.Cells(2, 1) = CompanyAddress1

        ' Data rows start at row 5. Rows 1 to 3 get the heading, and row 4 is not written.
        j = 5

        excelsheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")

        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        cmd2 = New MySqlCommand
        recd = False

        ' Both boxes must be filled to narrow the report to one order. An order number without a
        ' buyer code takes the second query, so the order box is then ignored.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            cq = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            cq = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        cmd = New MySqlCommand(cq, con)
        cmd.Parameters.AddWithValue("@buyercode", byercode.Text)
        ' @osno is added even when the chosen query has no such placeholder, and in that case it
        ' goes unused.
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        rdr2 = cmd.ExecuteReader

        While rdr2.Read
            reclist.Add(rdr2.GetString(0))
        End While
        rdr2.Close()

        Try
        ' Pass one. Any failure here, such as a missing ordersheet row or a non-numeric range
        ' bound, closes the readers and connections, quits Excel without saving and rethrows.
        For z = 0 To reclist.Count - 1
            cq = "select * from  sheetdetails where osno=@osno"
            cmd = New MySqlCommand(cq, con)
            cmd.Parameters.AddWithValue("@osno", reclist(z))
            rdr2 = cmd.ExecuteReader

            While rdr2.Read
                ' Columns 9 and 10 give an inclusive range. For example, 101 and 103 produce three
                ' rows numbered 101, 102 and 103. A start above the end writes no rows.
                startshadeno = CInt(rdr2.GetString(9))
                endshadeno = CInt(rdr2.GetString(10))
                For k = startshadeno To endshadeno
                    totalproduction.Add(k)
                    recd = False
                    ' con1 and con2 are opened and closed around each number, so they must be
                    ' closed on entry. MySqlConnection.Open throws on a connection that is already
                    ' open, whereas con is used as it stands.
                    con1.Open()
                    pod = "select * from  ordersheet where osno=@osno"
                    cmd1 = New MySqlCommand(pod, con1)
                    cmd1.Parameters.AddWithValue("@osno", reclist(z))
                    rdr1 = cmd1.ExecuteReader

                    ' Only the first ordersheet row is read. If the order has none, the GetString
                    ' calls below throw and the catch aborts the report.
                    While rdr1.Read
                        Exit While
                    End While

                    excelsheet.Cells(j, 1) = k
                    excelsheet.Cells(j, 2) = rdr1.GetString(1)
                    excelsheet.Cells(j, 3) = reclist(z)
                    excelsheet.Cells(j, 4) = rdr2.GetString(3)
                    pltno = ""
                    con2.Open()
                    ' Column 5 gets the first airno for this order and the tno from sheetdetails
                    ' column 8, and stays blank when there is none.
                    cq = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                    cmd2 = New MySqlCommand(cq, con2)
                    cmd2.Parameters.AddWithValue("@osno", reclist(z))
                    cmd2.Parameters.AddWithValue("@tno", rdr2.GetString(8))

                    rdr3 = cmd2.ExecuteReader

                    While rdr3.Read
                        pltno = rdr3.GetString(0)
                        Exit While
                    End While
                    rdr3.Close()

                    excelsheet.Cells(j, 5) = pltno
                    excelsheet.Cells(j, 6) = " " & rdr2.GetString(14)

                    excelsheet.Cells(j, 7) = rdr2.GetString(4)
                    excelsheet.Cells(j, 8) = rdr2.GetString(1)
                    ' Each row stands for one piece, so the count column is 1.
                    excelsheet.Cells(j, 9) = 1
                    excelsheet.Cells(j, 10) = rdr1.GetString(9)

                    ' These are placeholders for columns 11 to 16. Later passes overwrite them
                    ' only on rows where a matching record is found.
                    excelsheet.Cells(j, 11) = "----"
                    excelsheet.Cells(j, 12) = "----"
                    excelsheet.Cells(j, 13) = "----"

                    excelsheet.Cells(j, 14) = "----"
                    excelsheet.Cells(j, 15) = "----"
                    excelsheet.Cells(j, 16) = "----"

                    j = j + 1

                    rdr1.Close()
                    rdr3.Close()
                    con1.Close()
                    con2.Close()
                Next
            End While

            rdr2.Close()
        Next
        Catch ex As Exception
            If rdr1 IsNot Nothing Then rdr1.Close()
            If rdr3 IsNot Nothing Then rdr3.Close()
            rdr2.Close()
            con1.Close()
            con2.Close()
            excelworkBook.Close(False)
            excelapp.Quit()
            releaseObject(excelsheet)
            releaseObject(excelworkBook)
            releaseObject(excelapp)
            ' Throw rethrows the original exception after cleanup, so the method ends here on
            ' failure.
            Throw
        End Try

        temp = 0
        ' Pass two covers loom issues. j returns to the first data row so that rows are revisited
        ' in the order pass one wrote them.
        j = 5
        For z = 0 To reclist.Count - 1
            Try

                ' If pass one produced no numbers, indexing the empty list throws, and the empty
                ' catch below skips this order with no output.
                startbale = totalproduction(0)

                endcarpetno = totalproduction(totalproduction.Count - 1)

                For k = startbale To endcarpetno
                    ' Numbers that no range produced are skipped without advancing j, which keeps
                    ' rows and numbers aligned.
                    If Not totalproduction.Contains(k) Then Continue For
                    recd = False
                    pltno = ""
                    temp = 0
                    Try
                        con2.Open()
                        ' Issue records are keyed by their first number, which is compared as
                        ' text, hence CStr(k).
                        cq = "select distinct(osno),dat,slipno,id,quantity from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(cq, con2)
                        cmd2.Parameters.AddWithValue("@osno", reclist(z))
                        cmd2.Parameters.AddWithValue("@startbale", CStr(k))
                        rdr3 = cmd2.ExecuteReader

                        While rdr3.Read
                            ' quantity is read as a string and converted implicitly to Int32. A
                            ' non-numeric value throws and lands in the inner catch.
                            temp = rdr3.GetString(4)
                            recd = True
                            Exit While
                        End While

                        If recd = True Then
                            ' One row is written per piece in the issue. For startbale 101 with
                            ' quantity 3, the rows get ON LOOM101, ON LOOM102 and ON LOOM103. k is
                            ' bumped on all but the last piece, and the loop's own Next then moves
                            ' k to 104, past the issued block.
                            For x = 1 To temp
                                pltno = rdr3.GetString(2)

                                excelsheet.Cells(j, 11) = "ON LOOM" & k
                                excelsheet.Cells(j, 12) = rdr3.GetString(1)
                                excelsheet.Cells(j, 13) = rdr3.GetString(3)

                                j = j + 1

                                If (temp = 1 Or x = temp) Then

                                Else
                                    k = k + 1
                                End If
                            Next

                        Else
                            ' When no issue starts at k, the row keeps its placeholders and j
                            ' moves on.
                            j = j + 1
                        End If
                        rdr3.Close()
                        con2.Close()
                    Catch ex As Exception
                        rdr3.Close()
                        con2.Close()
                    End Try

                Next
            Catch ex As Exception
            End Try
        Next
        j = 5
        recd = False
        For z = 0 To reclist.Count - 1
            Try

                startbale = totalproduction(0)
                endcarpetno = totalproduction(totalproduction.Count - 1)

                For k = startbale To endcarpetno
                    If Not totalproduction.Contains(k) Then Continue For
                    recd = False
                    shadeno = 0
                    startshadeno = 0
                    temp = 0

                    Try
                        ' Pass three covers receipts. The issue's start and end numbers for k are
                        ' looked up first, then joined to find the received record.
                        con2.Open()
                        cq = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(cq, con2)
                        cmd2.Parameters.AddWithValue("@osno", reclist(z))
                        cmd2.Parameters.AddWithValue("@startbale", CStr(k))
                        rdr3 = cmd2.ExecuteReader

                        While rdr3.Read
                            startshadeno = CInt(rdr3.GetString(0))
                            shadeno = CInt(rdr3.GetString(1))
                            Exit While
                        End While
                        rdr3.Close()
                        con2.Close()

                    Catch ex As Exception
                        rdr3.Close()
                        con2.Close()
                    End Try

                    ' A zero in either bound means no issue row was read, or the lookup failed, so
                    ' only the row pointer moves.
                    If (startshadeno <> 0 And shadeno <> 0) Then

                        con2.Open()
                        cq = "select distinct(recdate),quantity from  recieved where osno=@osno and baleno=@baleno"
                        cmd2 = New MySqlCommand(cq, con2)
                        cmd2.Parameters.AddWithValue("@osno", reclist(z))
                        ' baleno holds the range as text. For example, start 101 and end 103 give
                        ' "101-103".
                        cmd2.Parameters.AddWithValue("@baleno", startshadeno & "-" & shadeno)
                        rdr3 = cmd2.ExecuteReader

                        While rdr3.Read
                            temp = rdr3.GetString(1)
                            recd = True
                            Exit While
                        End While

                        If recd = True Then
                            ' This uses the same expansion as pass two. It writes quantity rows,
                            ' each marked READY plus its number with the receipt date in column
                            ' 14, and k advances across the block.
                            For x = 1 To temp

                                excelsheet.Cells(j, 11) = "READY" & k
                                excelsheet.Cells(j, 14) = rdr3.GetString(0)
                                If (temp = 1 Or x = temp) Then

                                Else
                                    k = k + 1
                                End If
                                j = j + 1

                            Next

                        Else
                            j = j + 1
                        End If
                    Else
                        j = j + 1

                    End If
                    rdr3.Close()
                    con2.Close()
                Next
            Catch ex As Exception
                rdr3.Close()
                con2.Close()
            End Try

        Next

        j = 5
        ' Pass four covers packing. For each issue, every piece from startbale through
        ' startbale+quantity-1 is looked up by piece-end text. An issue of 101 to 103 checks
        ' "101-103", "102-103" and "103-103".
        For z = 0 To reclist.Count - 1
            Try

                startbale = totalproduction(0)
                endcarpetno = totalproduction(totalproduction.Count - 1)

                For k = startbale To endcarpetno
                    If Not totalproduction.Contains(k) Then Continue For

                    startshadeno = 0
                    shadeno = 0
                    recd = False
                    pltno = ""
                    temp = 0

                    Try
                        con2.Open()
                        cq = "select distinct(quantity),startbale,endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(cq, con2)
                        cmd2.Parameters.AddWithValue("@osno", reclist(z))
                        cmd2.Parameters.AddWithValue("@startbale", CStr(k))
                        rdr3 = cmd2.ExecuteReader

                        While rdr3.Read
                            startshadeno = CInt(rdr3.GetString(1))

                            shadeno = CInt(rdr3.GetString(2))
                            temp = CInt(rdr3.GetString(0))
                            recd = True
                            Exit While
                        End While
                        rdr3.Close()
                        con2.Close()
                        If recd = True Then
                            ' The reader is closed before this loop, so its values are already
                            ' copied into startshadeno, shadeno and temp.
                            For x = startshadeno To startshadeno + temp - 1
                                recd = False

                                Try
                                    ' con3 is opened per piece, so like con1 and con2 it must be
                                    ' closed on entry.
                                    con3.Open()
                                    cq = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                                    cmd2 = New MySqlCommand(cq, con3)
                                    cmd2.Parameters.AddWithValue("@orderno", reclist(z))
                                    cmd2.Parameters.AddWithValue("@carpetno", x & "-" & shadeno)
                                    rdr3 = cmd2.ExecuteReader

                                    While rdr3.Read

                                        recd = True
                                        Exit While

                                    End While
                                    If recd = True Then

                                        excelsheet.Cells(j, 15) = rdr3.GetString(0)
                                        ' Column 16 is set to 0 once a packing list is found,
                                        ' replacing the placeholder.
                                        excelsheet.Cells(j, 16) = 0

                                        j = j + 1

                                        If (x = startshadeno + temp - 1) Then
                                        Else
                                            k = k + 1
                                        End If

                                    Else
                                        ' An unpacked piece still uses its row, and k advances the
                                        ' same way, so later pieces land on their own rows.
                                        j = j + 1
                                        If x <> startshadeno + temp - 1 Then k = k + 1
                                    End If
                                    rdr3.Close()
                                    con3.Close()

                                Catch ex As Exception
                                    rdr3.Close()
                                    con3.Close()
                                End Try

                            Next
                        Else
                            ' With no issue starting at k, the row keeps its packing placeholders.
                            j = j + 1
                        End If
                    Catch ex As Exception
                        rdr3.Close()
                        con2.Close()
                    End Try

                Next
            Catch ex As Exception
                ' Unlike passes two and three, an error escaping the piece loop here is shown to
                ' the user, and the pass continues with the next order.
                MessageBox.Show(ex.Message)
            End Try
        Next

        ' Excel is made visible before saving, so the report stays on screen even if SaveAs fails.
        ' That failure is swallowed below.
        excelapp.Application.Visible = True

        Try
            ' The file name is the template name plus day_month_year_hour_minute_second, without
            ' zero padding, in the XL_report folder.
            excelworkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            ' The COM references are released while Excel stays open and visible. This path never
            ' calls Quit.
            releaseObject(excelapp)
            releaseObject(excelworkBook)
            releaseObject(excelsheet)
        Catch ex As Exception

        End Try

        Return obj

    End Function
End Class
