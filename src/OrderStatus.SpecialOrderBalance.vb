' Builds an Excel report on the balance of one special order, named by txtodrno.Text, by filling a
' template workbook and saving a timestamped copy. A first pass reads the order's number ranges
' from sheetdetails and writes one row per number from row 5 down. It records every number in a
' list and puts "----" placeholders in columns 11 to 16. Three later passes each restart at row 5
' and walk that list, using issueorder, recieved and packingdetail records to overwrite the
' placeholders with loom, ready and packing details. Each pass keeps its rows in line with the
' first pass by advancing row once per number it covers, and moves the loop counter past numbers
' an issue has already covered.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a return type and never assigns a result, so callers get Nothing; the
    ''' workbook is its only output.
    ''' </summary>
    Public Function special_order_balance()
        Dim xlApp As Excel.Application = New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim reader As MySqlDataReader
        Dim reader2 As MySqlDataReader

        ' Holds every number the first pass writes, in the order written; if it is empty, aa(0)
        ' throws and the outer Try swallows it, so the workbook is still shown and saved.
        Dim aa As New List(Of Integer)()


        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Ordbal_reportII.xls")

        xlWorkSheet = xlWorkBook.Worksheets.Item("sheet1")

        ' Rows 1 to 3 are header lines; data starts at row 5, the value every pass resets row to.
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        Dim row = 5
        xlWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(DateTime.Today, "dd.MM.yyyy")
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim cmd2 As New MySqlCommand

        Dim flag As Boolean = False


        Dim Query As String
        Query = "select * from  sheetdetails where osno=@osno"

        cmd = New MySqlCommand(Query, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' con is never opened here, so it must be open on entry. This reader stays open for the
        ' whole first pass, which is why the nested queries run on con1 and con2.
        reader = cmd.ExecuteReader
        Dim loomno As Integer
        Dim strtbaleno As Integer
        Dim endbaleno As Integer

        While reader.Read
            ' Columns 9 and 10 hold the first and last number of a range and are converted
            ' implicitly to Integer, so a non-numeric value throws. A range of 10 to 12 writes
            ' three rows, for 10, 11 and 12; an end below the start writes none.
            strtbaleno = reader.GetString(9)
            endbaleno = reader.GetString(10)
            For loomno = strtbaleno To endbaleno
                aa.Add(loomno)
                flag = False
                ' con1 and con2 are opened and closed once per number, so both must be closed on
                ' entry. This pass has no Try, so any failure in it leaves the method before the
                ' later passes and the save.
                con1.Open()
                Dim Query1 As String
                Query1 = "select * from  ordersheet where osno=@osno"


                cmd1 = New MySqlCommand(Query1, con1)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                Dim reader1 As MySqlDataReader
                reader1 = cmd1.ExecuteReader
                ' Only the first ordersheet row is used; if the order has none, the GetString
                ' calls below throw.
                reader1.Read()
                xlWorkSheet.Cells(row, 1) = loomno
                xlWorkSheet.Cells(row, 2) = reader1.GetString(1)
                xlWorkSheet.Cells(row, 3) = txtodrno.Text

                xlWorkSheet.Cells(row, 4) = reader.GetString(3)
                Dim aongid As String
                aongid = ""
                con2.Open()

                Dim Query5 As String
                Query5 = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"

                cmd2 = New MySqlCommand(Query5, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", reader.GetString(8))

                reader2 = cmd2.ExecuteReader
                ' The GoTo leaves the loop after the first row, so aongid holds the first distinct
                ' airno, or stays empty when none matches.
                While reader2.Read
                    aongid = reader2.GetString(0)
                    GoTo ss1
                End While
ss1:
                reader2.Close()
                xlWorkSheet.Cells(row, 5) = aongid
                xlWorkSheet.Cells(row, 6) = " " & reader.GetString(14)
                xlWorkSheet.Cells(row, 7) = reader.GetString(4)
                xlWorkSheet.Cells(row, 8) = reader.GetString(1)
                xlWorkSheet.Cells(row, 9) = 1
                xlWorkSheet.Cells(row, 10) = reader1.GetString(9)


                ' Later passes overwrite these on the rows they match, so "----" remains only
                ' where no issue, receipt or packing record was found.
                xlWorkSheet.Cells(row, 11) = "----"
                xlWorkSheet.Cells(row, 12) = "----"
                xlWorkSheet.Cells(row, 13) = "----"
                xlWorkSheet.Cells(row, 14) = "----"
                xlWorkSheet.Cells(row, 15) = "----"
                xlWorkSheet.Cells(row, 16) = "----"

                row += 1

                reader1.Close()
                reader2.Close()
                con1.Close()
                con2.Close()
            Next
        End While

        reader.Close()

        Dim lm As Integer = 0
        Try
            row = 5


            ' Walks every integer from the first to the last recorded number and skips those not
            ' recorded; a number is also skipped when an earlier turn has already moved i past it.
            For i As Integer = aa(0) To aa(aa.Count - 1)
                If Not aa.Contains(i) Then Continue For
                flag = False
                Dim beno As String = ""
                lm = 0
                Try
                    con2.Open()

                    Dim Query2 As String
                    Query2 = "select distinct(osno),dat,slipno,id,quantity from  issueorder where osno=@osno  and startbale=@startbale"

                    cmd2 = New MySqlCommand(Query2, con2)
                    cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    cmd2.Parameters.AddWithValue("@startbale", CStr(i))

                    reader2 = cmd2.ExecuteReader

                    ' The GoTo keeps the reader on its first row, so the GetString calls below
                    ' read that same row; quantity becomes lm, and flag marks that an issue exists
                    ' for this starting number.
                    While reader2.Read
                        lm = reader2.GetString(4)
                        flag = True
                        GoTo ss2
                    End While
ss2:
                    If flag = True Then
                        ' Writes lm rows and raises i on every row but the last, so Next moves
                        ' past all numbers the issue covers. For start 10 and quantity 3 it writes
                        ' "ON LOOM10", "ON LOOM11" and "ON LOOM12", leaves i at 12, and the next
                        ' turn is 13. A quantity of 0 writes nothing and leaves row unchanged.
                        For ii As Integer = 1 To lm

                            beno = reader2.GetString(2)
                            xlWorkSheet.Cells(row, 11) = "ON LOOM" & i
                            xlWorkSheet.Cells(row, 12) = reader2.GetString(1)
                            xlWorkSheet.Cells(row, 13) = reader2.GetString(3)
                            row += 1

                            If lm = 1 Or ii = lm Then
                                GoTo l1
                            End If
                            i += 1
l1:
                        Next
                    Else
                        ' With no issue, one row is skipped so the next number stays on its own
                        ' row.
                        row += 1
                    End If
                    reader2.Close()
                    con2.Close()
                Catch ex As Exception
                    ' A failure leaves row and i unchanged for this number.
                    reader2.Close()
                    con2.Close()
                End Try
            Next

            row = 5
            flag = False
            Dim st As Integer
            Dim strti As Integer
            Try

                For i As Integer = aa(0) To aa(aa.Count - 1)
                    If Not aa.Contains(i) Then Continue For
                    flag = False
                    st = 0
                    strti = 0
                    lm = 0
                    Try
                        con2.Open()

                        Dim Query2 As String
                        Query2 = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"

                        cmd2 = New MySqlCommand(Query2, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@startbale", CStr(i))

                        reader2 = cmd2.ExecuteReader

                        ' st and strti take startbale and endbale from the first matching issue;
                        ' no match or a failure leaves both at 0, which leads to the single-row
                        ' skip below.
                        While reader2.Read
                            st = reader2.GetString(0)
                            strti = reader2.GetString(1)
                            GoTo ss3
                        End While
ss3:
                        reader2.Close()
                        con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try
                    Try
                    If (st <> 0 And strti <> 0) Then
                        con2.Open()

                        Dim Query3 As String
                        Query3 = "select distinct(recdate),quantity from  recieved where osno=@osno and baleno=@baleno"

                        cmd2 = New MySqlCommand(Query3, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        ' The receipt key joins start and end with a hyphen; start 10 and end 25
                        ' give "10-25".
                        cmd2.Parameters.AddWithValue("@baleno", st & "-" & strti)
                        reader2 = cmd2.ExecuteReader
                        While reader2.Read
                            lm = reader2.GetString(1)
                            flag = True
                            GoTo ss4
                        End While
ss4:
                        If flag = True Then
                            ' Uses the same stepping as the loom pass. Each covered row gets
                            ' "READY" plus its number in column 11, replacing "ON LOOM", and all
                            ' of them get the first receipt row's date in column 14.
                            For ii As Integer = 1 To lm


                                xlWorkSheet.Cells(row, 11) = "READY" & i
                                xlWorkSheet.Cells(row, 14) = reader2.GetString(0)

                                If lm = 1 Or ii = lm Then
                                    GoTo l2
                                End If
                                i = i + 1
l2:
                                row = row + 1

                            Next
                        Else
                            row = row + 1
                        End If
                    Else
                        row = row + 1
                    End If

                    Catch ex As Exception
                        ' An exception still advances row by one, so later numbers keep their
                        ' rows.
                        row = row + 1
                    End Try
                    reader2.Close()
                    con2.Close()

                Next
            Catch ex As Exception
                ' A failure outside the per-number Try ends this pass early; the packing pass
                ' still runs from row 5.
                reader2.Close()
                con2.Close()
            End Try
            Try
                row = 5

                Dim strtbalno As Integer
                Dim endbaleno_t As Integer


                For i As Integer = aa(0) To aa(aa.Count - 1)
                    If Not aa.Contains(i) Then Continue For
                    strtbalno = 0
                    endbaleno_t = 0

                    flag = False
                    Dim ss As String = ""
                    lm = 0
                    Try
                        con2.Open()

                        Dim Query2 As String
                        ' quantity sets how many carpet numbers are checked, and endbale is the
                        ' shared end part of their keys.
                        Query2 = "select distinct(quantity),startbale,endbale from  issueorder where osno=@osno  and startbale=@startbale"

                        cmd2 = New MySqlCommand(Query2, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@startbale", CStr(i))

                        reader2 = cmd2.ExecuteReader

                        While reader2.Read
                            strtbalno = reader2.GetString(1)
                            endbaleno_t = reader2.GetString(2)
                            lm = reader2.GetString(0)
                            flag = True
                            GoTo ss5
                        End While
ss5:
                        reader2.Close()
                        con2.Close()
                        If flag = True Then
                            ' One key per unit of quantity: start 10, quantity 3 and end 25 give
                            ' "10-25", "11-25" and "12-25".
                            For ik As Integer = strtbalno To strtbalno + lm - 1
                                flag = False
                                Try
                                    con3.Open()

                                    Dim Query3 As String
                                    Query3 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@OrderNo and CarpetNo=@CarpetNo"

                                    cmd2 = New MySqlCommand(Query3, con3)
                                    cmd2.Parameters.AddWithValue("@OrderNo", txtodrno.Text)
                                    cmd2.Parameters.AddWithValue("@CarpetNo", ik & "-" & endbaleno_t)

                                    reader2 = cmd2.ExecuteReader


                                    While reader2.Read
                                        flag = True
                                        GoTo ss6
                                    End While
ss6:
                                    ' A found carpet gets its packing list number and 0 in column
                                    ' 16. Both branches advance row once and raise i for every
                                    ' carpet but the last, so i ends on the last covered number,
                                    ' as in the other passes.
                                    If flag = True Then
                                        xlWorkSheet.Cells(row, 15) = reader2.GetString(0)
                                        xlWorkSheet.Cells(row, 16) = 0
                                        row += 1
                                        If ik = strtbalno + lm - 1 Then
                                            GoTo l3
                                        End If
                                        i = i + 1
l3:
                                    Else
                                        row = row + 1
                                        If ik <> strtbalno + lm - 1 Then i = i + 1
                                    End If
                                    reader2.Close()
                                    con3.Close()
                                Catch ex As Exception
                                    ' A failure leaves row and i unchanged for that carpet.
                                    reader2.Close()
                                    con3.Close()
                                End Try
                            Next
                        Else
                            row = row + 1
                        End If


                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try

                Next


            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try

        ' Excel is shown before the save, so the filled sheet is visible even if SaveAs fails.
        xlApp.Application.Visible = True

        Try

            ' No extension is given. The timestamp uses unpadded, 24-hour fields.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Ordbal_reportII" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)

        Catch ex As Exception
            ' The save error is reported, and the same three objects are released as on success.
            MessageBox.Show(ex.Message)
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try


    End Function
End Class
