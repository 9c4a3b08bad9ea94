' Builds two Excel order-balance reports from MySQL order data by filling templates through Office
' interop, then shows and saves them under a timestamped name. The balance report walks each order
' of a buyer and writes one row per bale number in each tally's start-to-end range. It then raises
' that row's status from its defaults to ON LOOM, READY and PACKED as matching issue, receipt and
' packing records turn up. The second report lists one order's tallies, one row per piece, and
' marks each block ON LOOM or READY from issue and receipt records. Both need the form's
' connection con to be open already, while con1 and con2 are opened and closed around each nested
' lookup.
Imports dbBR.cls_BR
Imports System.Windows
Imports System.Windows.Forms

Imports MySql.Data.MySqlClient


Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the balance report. The status columns (offsets 10 to 15) start as placeholder text
    ''' plus counters 0, 0, 0, 0, 1 and are overwritten step by step, so a later stage wins: a bale
    ''' that is issued, received and packed ends as PACKED, with the issue, ready and packed
    ''' counters at 1 and the last counter cleared to 0. Nothing is returned; the result is the
    ''' visible workbook and the saved file.
    ''' </summary>
    Public Function printIII_byrcode()

        Dim objWSExcel As New Microsoft.Office.Interop.Excel.Application
        Dim objWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objWorkSheet As Microsoft.Office.Interop.Excel.Worksheet


        ' The template path is relative to the executable's folder; if the file is missing, Open
        ' throws before any query runs, and that error is not caught here.
        objWorkBook = objWSExcel.Workbooks.open(Application.StartupPath & "\Common Files\ReportToExcel\ordbal_report.xls")


        objWorkSheet = objWorkBook.Worksheets.Item("sheet1")

        objWorkSheet.Cells(1, 1) = CompanyNam
        objWorkSheet.Cells(2, 1) = CompanyAddress1


        Dim row As Integer
        Dim col As Integer
        Dim startbale, endbale, sono As Integer
        Dim sltno1, asosn As String
        Dim aquality, ruster As String
        Dim found As Boolean
        Dim sno As Integer = 0

        ' Data starts at row 5 because rows 1 to 3 hold the company name, the address and the
        ' dated title.
        row = 5
        col = 1
        sno = 1
        objWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")
        Dim r1mysqlcmdX As New MySqlCommand
        Dim r1mysqlcmdX1 As New MySqlCommand
        Dim r1mysqlcmdXW As New MySqlCommand
        found = False
        aquality = ""
        Dim sqlst As String
        Dim osno As Integer
        Dim os As String
        Dim osnos As String
        Dim arr As New List(Of String)

        ' Both boxes must be filled to narrow the report to one order. With only an order number,
        ' the buyer-only query runs and returns every order whose buyer code is empty.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            osnos = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            osnos = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If

        r1mysqlcmdX = New MySqlCommand(osnos, con)
        r1mysqlcmdX.Parameters.AddWithValue("@buyercode", byercode.Text)
        ' @osno is bound in both cases; the buyer-only query simply has no placeholder for it.
        r1mysqlcmdX.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' ExecuteReader needs con already open, and this method never opens or closes it. The
        ' order numbers are collected into arr first, so this reader is closed before the next
        ' query reuses con.
        Dim r1myreaderX As MySqlDataReader = r1mysqlcmdX.ExecuteReader
        Do While r1myreaderX.Read
            arr.Add(r1myreaderX.GetString(0))
        Loop
        r1myreaderX.Close()

        For osno = 0 To arr.Count - 1
            sqlst = "select * from  sheetdetails where osno=@osno"
            r1mysqlcmdX = New MySqlCommand(sqlst, con)
            r1mysqlcmdX.Parameters.AddWithValue("@osno", arr(osno))
            ' myreader stays open on con for the whole tally loop. Every nested lookup below
            ' therefore goes through con1 or con2, since a connection carries one open reader at a
            ' time.
            Dim myreader As MySqlDataReader = r1mysqlcmdX.ExecuteReader
            Do While myreader.Read
                ' Columns 9 and 10 are the tally's first and last bale numbers. They are converted
                ' from strings to Integer, so a non-numeric value throws.
                startbale = myreader.GetString(9)
                endbale = myreader.GetString(10)
                ' One report row per bale number, inclusive: a tally with bales 101 to 103 gives
                ' rows for 101, 102 and 103. If the end is below the start, no row is written.
                For sono = startbale To endbale
                    found = False
                    ' con1 and con2 are opened once per bale, and every branch below closes them
                    ' before the next bale, because opening a connection that is already open
                    ' throws.
                    con1.Open()
                    os = "select * from  ordersheet where osno=@osno"
                    r1mysqlcmdX1 = New MySqlCommand(os, con1)
                    r1mysqlcmdX1.Parameters.AddWithValue("@osno", arr(osno))
                    Dim myreader1 As MySqlDataReader = r1mysqlcmdX1.ExecuteReader
                    Do While myreader1.Read

                    Loop


                    objWorkSheet.Cells(row, col) = sono
                    objWorkSheet.Cells(row, col + 1) = myreader1.GetString(1)
                    objWorkSheet.Cells(row, col + 2) = arr(osno)
                    objWorkSheet.Cells(row, col + 3) = myreader.GetString(3)
                    objWorkSheet.Cells(row, col + 10) = "---"
                    objWorkSheet.Cells(row, col + 11) = 0
                    objWorkSheet.Cells(row, col + 12) = "-----"
                    objWorkSheet.Cells(row, col + 13) = 0
                    objWorkSheet.Cells(row, col + 14) = 0
                    objWorkSheet.Cells(row, col + 15) = 1

                    asosn = ""
                    con2.Open()

                    ' Only the first airno found is kept; if there is none, the column is left
                    ' empty.
                    sqlst = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                    r1mysqlcmdXW = New MySqlCommand(sqlst, con2)
                    r1mysqlcmdXW.Parameters.AddWithValue("@osno", arr(osno))
                    r1mysqlcmdXW.Parameters.AddWithValue("@tno", myreader.GetString(8))
                    Dim myreader2 As MySqlDataReader = r1mysqlcmdXW.ExecuteReader
                    Do While myreader2.Read
                        asosn = myreader2.GetString(0)
                        Exit Do
                    Loop
                    ' Closed before con2 runs the issue query, since a second open reader on the
                    ' same connection would throw.
                    myreader2.Close()

                    objWorkSheet.Cells(row, col + 4) = asosn
                    objWorkSheet.Cells(row, col + 5) = " " & myreader.GetString(2)
                    objWorkSheet.Cells(row, col + 6) = myreader.GetString(4)
                    objWorkSheet.Cells(row, col + 7) = myreader.GetString(1)
                    objWorkSheet.Cells(row, col + 8) = 1
                    objWorkSheet.Cells(row, col + 9) = myreader1.GetString(9)

                    sltno1 = ""
                    ' A bale counts as issued when an issueorder row has it as its start bale,
                    ' matched as text. Bales inside an issued range but not at its start keep the
                    ' defaults.
                    sqlst = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                    r1mysqlcmdXW = New MySqlCommand(sqlst, con2)
                    r1mysqlcmdXW.Parameters.AddWithValue("@osno", arr(osno))
                    r1mysqlcmdXW.Parameters.AddWithValue("@startbale", CStr(sono))
                    Dim myreader10 As MySqlDataReader = r1mysqlcmdXW.ExecuteReader
                    Do While myreader10.Read

                        found = True
                        Exit Do
                    Loop

                    If found = True Then


                        sltno1 = myreader10.GetString(2)


                        objWorkSheet.Cells(row, col + 10) = "ON LOOM"
                        objWorkSheet.Cells(row, col + 11) = 1
                        objWorkSheet.Cells(row, col + 12) = myreader10.GetString(3)


                        ' Both connections are released here so the receipt and packing lookups
                        ' below can reopen them.
                        myreader10.Close()
                        con2.Close()
                        myreader1.Close()

                        con1.Close()

                        ' found is reset so that it can now record whether a receipt was found.
                        found = False


                        Dim strtall As Integer = 0
                        Dim endall As Integer = 0
                        Try
                            con2.Open()
                            ' Fetches the issued range for this start bale. If nothing matches,
                            ' strtall and endall stay 0 and the receipt check is skipped.
                            sqlst = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                            r1mysqlcmdXW = New MySqlCommand(sqlst, con2)
                            r1mysqlcmdXW.Parameters.AddWithValue("@osno", arr(osno))
                            r1mysqlcmdXW.Parameters.AddWithValue("@startbale", CStr(sono))
                            Dim myreader11 As MySqlDataReader = r1mysqlcmdXW.ExecuteReader
                            Do While myreader11.Read

                                strtall = myreader11.GetString(0)
                                endall = myreader11.GetString(1)
                                Exit Do
                            Loop
                            myreader11.Close()
                            con2.Close()
                        Catch ex8 As Exception
                            myreader10.Close()
                            con2.Close()
                        End Try

                        ' Receipts and packing lists key a bale range as the text "start-end", so
                        ' an issue of 101 to 105 is looked up as "101-105".
                        If strtall <> 0 And endall <> 0 Then

                            con2.Open()
                            sqlst = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                            r1mysqlcmdXW = New MySqlCommand(sqlst, con2)
                            r1mysqlcmdXW.Parameters.AddWithValue("@osno", arr(osno))
                            r1mysqlcmdXW.Parameters.AddWithValue("@baleno", strtall & "-" & endall)
                            Dim myreader22 As MySqlDataReader = r1mysqlcmdXW.ExecuteReader
                            Do While myreader22.Read
                                found = True
                                Exit Do
                            Loop

                            If found = True Then

                                objWorkSheet.Cells(row, col + 10) = "READY"
                                objWorkSheet.Cells(row, col + 13) = 1


                            End If
                            myreader22.Close()
                            con2.Close()
                        End If

                        ' This runs whether or not a range was found; with no range, the key
                        ' becomes "0-0".
                        Try
                            con1.Open()


                            os = "select distinct(PackingListNo) from  packingdetail where OrderNo=@OrderNo and CarpetNo=@CarpetNo"

                            r1mysqlcmdX1 = New MySqlCommand(os, con1)
                            r1mysqlcmdX1.Parameters.AddWithValue("@OrderNo", arr(osno))
                            r1mysqlcmdX1.Parameters.AddWithValue("@CarpetNo", strtall & "-" & endall)
                            myreader1 = r1mysqlcmdX1.ExecuteReader
                            Do While myreader1.Read

                                ' PACKED overrides READY or ON LOOM, sets the packed counter and
                                ' clears the last column, which starts at 1 for each bale.
                                objWorkSheet.Cells(row, col + 10) = "PACKED"
                                objWorkSheet.Cells(row, col + 14) = 1
                                objWorkSheet.Cells(row, col + 15) = 0
                                Exit Do

                            Loop
                            myreader1.Close()

                            con1.Close()

                        Catch ex8 As Exception
                            myreader1.Close()

                            con1.Close()
                        End Try


                    Else

                        ' Not issued: the row keeps its defaults, and the connections are closed
                        ' for the next bale.
                        myreader10.Close()
                        con2.Close()
                        myreader1.Close()

                        con1.Close()
                    End If


                    sno = sno + 1
                    row = row + 1

                    sltno1 = ""
                    found = False
                Next
            Loop
            myreader.Close()
        Next

        ' The workbook is shown before saving, so the user sees it even if SaveAs fails. A save
        ' error is swallowed, and the release calls after it are then skipped.
        objWSExcel.Visible = True

        Try


            ' The name carries no extension, and its time fields are unpadded. "H" is the 24-hour
            ' clock.
            objWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_ordbal" & Format(Date.Now, "d_M_yyyy_H_m_s"))

            releaseObject(objWSExcel)
            releaseObject(objWorkBook)
            releaseObject(objWorkSheet)
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Writes the dyeing report for the single order in the order-number box, ignoring the buyer
    ''' code. Each tally becomes a block of rows, one per piece, followed by one spare row that
    ''' stays blank or carries the twisting status. With a start row of 3 and a count of 2, rows 3
    ''' and 4 are written and the next tally starts at row 6.
    ''' </summary>
    Public Function odrno_data_2type()

        Dim row As Integer = 0
        Dim col As Integer
        Dim startbale, endbale, sono As Integer
        Dim sltno1 As String

        Dim arr As String
        Dim found As Boolean
        Dim rw, rws, ro As Integer


        Dim objWSExcel As New Microsoft.Office.Interop.Excel.Application
        Dim objWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim sno As Integer = 0


        objWorkBook = objWSExcel.Workbooks.open(Application.StartupPath & "\Common Files\ReportToExcel\is_report.xls")
        objWorkSheet = objWorkBook.Worksheets.Item("sheet1")
        ' Data starts at row 3, below the dated title in row 1.
        row = 3
        col = 1
        sno = 1

        objWorkSheet.Cells(1, 1) = "Balance Special Order after dispatching AIR-ZERO UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")

        Dim r1mysqlcmdX As New MySqlCommand
        Dim r1mysqlcmdX1 As New MySqlCommand
        Dim r1mysqlcmdXW As New MySqlCommand
        found = False
        arr = ""
        Dim sqlst As String
        Dim ar As String
        Dim tallynoget As String = "select * from  sheetdetails where osno=@osno"
        r1mysqlcmdX = New MySqlCommand(tallynoget, con)
        r1mysqlcmdX.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This reader holds con for the whole loop, so the per-tally lookups use con1 and con2,
        ' and con must already be open.
        Dim myreader0 As MySqlDataReader = r1mysqlcmdX.ExecuteReader
        Do While myreader0.Read
            found = False

            con1.Open()

            ar = "select * from  ordersheet where osno=@osno"
            r1mysqlcmdX1 = New MySqlCommand(ar, con1)
            r1mysqlcmdX1.Parameters.AddWithValue("@osno", txtodrno.Text)
            Dim myreader1 As MySqlDataReader = r1mysqlcmdX1.ExecuteReader
            Do While myreader1.Read

            Loop

            ' rws remembers the block's first row so the status can be written there after the
            ' rows are filled.
            rws = row
            ' Column 5 is the piece count, converted to Integer. A count of 0 writes no rows, yet
            ' the status steps below still run.
            For rw = 1 To myreader0.GetString(5)
                objWorkSheet.Cells(row, col) = sno
                objWorkSheet.Cells(row, col + 1) = myreader1.GetString(1)
                objWorkSheet.Cells(row, col + 2) = txtodrno.Text
                objWorkSheet.Cells(row, col + 3) = myreader0.GetString(3)
                objWorkSheet.Cells(row, col + 4) = ""
                objWorkSheet.Cells(row, col + 5) = " " & myreader0.GetString(2)
                objWorkSheet.Cells(row, col + 6) = myreader0.GetString(4)
                objWorkSheet.Cells(row, col + 7) = myreader0.GetString(1)
                objWorkSheet.Cells(row, col + 8) = myreader0.GetString(5)

                objWorkSheet.Cells(row, col + 9) = myreader1.GetString(9)

                row = row + 1
            Next


            ' ro is the block's last written row.
            ro = row - 1
            con2.Open()
            arr = ""
            sqlst = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno and tno=@tno"
            r1mysqlcmdXW = New MySqlCommand(sqlst, con2)
            r1mysqlcmdXW.Parameters.AddWithValue("@osno", txtodrno.Text)
            r1mysqlcmdXW.Parameters.AddWithValue("@tno", myreader0.GetString(8))
            Dim myreader10 As MySqlDataReader = r1mysqlcmdXW.ExecuteReader
            ' This loop does not exit early; found just records that the tally has at least one
            ' issue record.
            Do While myreader10.Read

                found = True
            Loop
            If found = True Then
                arr = myreader10.GetString(2)


                ' The status goes on the block's first row only; row then moves back to just past
                ' the block.
                row = rws

                objWorkSheet.Cells(row, col + 10) = "ON LOOM"
                objWorkSheet.Cells(row, col + 11) = myreader10.GetString(1)
                objWorkSheet.Cells(row, col + 12) = myreader10.GetString(3)
                row = ro + 1


                myreader10.Close()
                con2.Close()
                myreader1.Close()

                con1.Close()

                found = False
                con2.Open()

                ' Readiness needs a receipt that matches both the tally and the issue slip number
                ' kept in arr.
                sqlst = "select distinct(recdate) from  recieved where osno=@osno and tno=@tno and slipno=@slipno"
                r1mysqlcmdXW = New MySqlCommand(sqlst, con2)
                r1mysqlcmdXW.Parameters.AddWithValue("@osno", txtodrno.Text)
                r1mysqlcmdXW.Parameters.AddWithValue("@tno", myreader0.GetString(8))
                r1mysqlcmdXW.Parameters.AddWithValue("@slipno", arr)
                Dim myreader22 As MySqlDataReader = r1mysqlcmdXW.ExecuteReader
                Do While myreader22.Read
                    found = True
                    Exit Do
                Loop


                If found = True Then

                    ' READY replaces ON LOOM on the block's first row, and the receipt date is
                    ' written at offset 13.
                    objWorkSheet.Cells(rws, col + 10) = "READY"
                    objWorkSheet.Cells(rws, col + 13) = myreader22.GetString(0)


                End If
                con2.Close()
            Else

                myreader10.Close()
                con2.Close()
                myreader1.Close()

                con1.Close()
                ' With no issue record, the status goes on the row after the block, which is the
                ' spare row, not the block's first row.
                objWorkSheet.Cells(row, col + 10) = "YARN WILL GO ON TWISTING"
                objWorkSheet.Cells(row, col + 11) = ""
            End If
            sno = sno + 1
            row = row + 1

            ' Per-tally state is cleared so that the next tally starts fresh.
            rws = 0
            ro = 0
            arr = ""
            found = False
        Loop


        myreader0.Close()


        objWSExcel.Visible = True

        Try


            ' The name uses the same unpadded 24-hour timestamp as the balance report.
            objWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(objWSExcel)
            releaseObject(objWorkBook)
            releaseObject(objWorkSheet)
        Catch ex As Exception
        End Try

    End Function

End Class
