' Builds an Excel balance report for the order number in txtodrno from a template workbook. A
' first pass writes one row per bale number from the order's sheetdetails lines, collects those
' numbers in qty, and leaves dashes in columns 11 to 16. The ON LOOM, READY and packing passes
' then each restart at row 5 and walk qty's range, so their rows line up with the first pass.
' Queries run on con, which must already be open, and on con1, con2 and con3, which are opened and
' closed around each lookup. At the end the workbook is shown, saved under a timestamped name, and
' its COM objects are passed to releaseObject.
Imports MySql.Data.MySqlClient
Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function odrno_balance_report()
        Dim dr, dr1, dr2 As MySqlDataReader
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim sql, sql1, sql2 As String
        Dim purno As String
        Dim m, n As Integer
        Dim startbale, endbale, baleno, noofloom As Integer
        Dim packbaleno As String
        Dim read, read1 As Boolean
        Dim nbaleosno, ubaleosno, pbaleosno As Integer
        ' Holds each bale number written by the first pass, in the order the rows were written;
        ' the later passes take their loop bounds from its first and last entries.
        Dim qty As List(Of Integer) = New List(Of Integer)
        Dim endbaleno, totalbale, startbaleno As Integer
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim mybook As Microsoft.Office.Interop.Excel.Workbook
        Dim mysheet As Microsoft.Office.Interop.Excel.Worksheet
        ' If the template cannot be opened, Excel is closed and the exception ends odrno_balance_report
        ' before anything is written.
        Try
            ' The template is found relative to the application's startup folder.
            mybook = excel.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        Catch ex As Exception
            excel.Quit()
            releaseObject(excel)
            Throw
        End Try
        mysheet = mybook.Worksheets("sheet1")

        mysheet.Cells(1, 1) = CompanyNam
        mysheet.Cells(2, 1) = CompanyAddress1
        ' Data rows start at row 5, under the company name, the address and the title in rows 1 to
        ' 3.
        m = 5
        mysheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")

        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        cmd2 = New MySqlCommand

        read = False


        sql = "select * from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' dr keeps con busy for the whole loop, and a MySQL connection allows only one open
        ' reader, so the nested lookups use con1 and con2.
        dr = cmd.ExecuteReader
        Try
        While dr.Read
            ' Columns 9 and 10 are read as strings and converted to Integer by implicit
            ' conversion. A value that is not numeric throws, and the Finally then closes the
            ' reader.
            startbaleno = dr.GetString(9)
            totalbale = dr.GetString(10)
            ' Each bale number from startbaleno to totalbale gets its own row. For example, 3 and
            ' 5 give rows for bales 3, 4 and 5; if totalbale is less than startbaleno, the line
            ' adds nothing.
            For qty1 = startbaleno To totalbale
                qty.Add(qty1)
                read = False
                con1.Open()
                sql1 = "select * from  ordersheet where osno=@osno"
                cmd1 = New MySqlCommand(sql1, con1)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                ' The ordersheet query is repeated for every bale, and only its first row is used
                ' for columns 2 and 10.
                dr1 = cmd1.ExecuteReader
                dr1.Read()
                mysheet.Cells(m, 1) = qty1
                mysheet.Cells(m, 2) = dr1.GetString(1)
                mysheet.Cells(m, 3) = txtodrno.Text
                mysheet.Cells(m, 4) = dr.GetString(3)
                purno = ""
                con2.Open()
                sql2 = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                cmd2 = New MySqlCommand(sql2, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", dr.GetString(8))
                dr2 = cmd2.ExecuteReader()
                ' Only the first airno is kept; if there is none, column 5 stays empty.
                While dr2.Read()
                    purno = dr2.GetString(0)
                    Exit While
                End While
                dr2.Close()
                mysheet.Cells(m, 5) = purno
                mysheet.Cells(m, 6) = " " & dr.GetString(14)
                mysheet.Cells(m, 7) = dr.GetString(4)
                mysheet.Cells(m, 8) = dr.GetString(1)
                ' Each row stands for a single bale, so its quantity is always 1.
                mysheet.Cells(m, 9) = 1
                mysheet.Cells(m, 10) = dr1.GetString(9)
                ' The dashes are placeholders that the status passes overwrite where they find
                ' data.
                mysheet.Cells(m, 11) = "----"
                mysheet.Cells(m, 12) = "----"
                mysheet.Cells(m, 13) = "----"
                mysheet.Cells(m, 14) = "----"
                mysheet.Cells(m, 15) = "----"
                mysheet.Cells(m, 16) = "----"
                m = m + 1

                dr1.Close()
                dr2.Close()
                con1.Close()
                con2.Close()
            Next
        End While
        Finally
            dr.Close()
            con1.Close()
            con2.Close()
        End Try
        'pending
        n = 0
        ' Any exception that escapes the three status passes is swallowed here, so the sheet is
        ' still shown and saved. An empty qty makes qty(0) throw, which skips all three passes.
        Try

            ' Each status pass resets m to 5 and moves one row per bale number. Numbers that no
            ' sheet line covers have no row and are skipped, so rows line up with the first pass
            ' while the sheet lines come in ascending bale order.
            m = 5
            ' The loop counter is advanced inside the body; changing a For counter is allowed in
            ' VB, and Next then continues from the new value.
            For s = qty(0) To qty(qty.Count - 1)
                If Not qty.Contains(s) Then Continue For


                read = False
                packbaleno = ""
                n = 0
                Try
                    con2.Open()
                    sql2 = "select distinct(osno),dat,slipno,id,quantity from  issueorder where osno=@osno  and startbale=@startbale"
                    cmd2 = New MySqlCommand(sql2, con2)
                    cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    cmd2.Parameters.AddWithValue("@startbale", CStr(s))
                    dr2 = cmd2.ExecuteReader
                    While dr2.Read
                        ' quantity is the number of bales in the issue that starts at bale s.
                        n = dr2.GetString(4)
                        read = True
                        Exit While
                    End While
                    If read = True Then
                        ' An issue covering n bales fills n rows and moves s forward n-1 times, so
                        ' Next resumes after the issue. For example, startbale 3 with quantity 2
                        ' writes "ON LOOM3" and "ON LOOM4", and the loop continues at 5. A
                        ' quantity of 0 writes no row and leaves m unchanged.
                        For j = 1 To n
                            packbaleno = dr2.GetString(2)
                            mysheet.Cells(m, 11) = "ON LOOM" & s
                            mysheet.Cells(m, 12) = dr2.GetString(1)
                            mysheet.Cells(m, 13) = dr2.GetString(3)
                            m = m + 1
                            If n = 1 Or j = n Then
                            Else
                                s = s + 1
                            End If
                        Next
                    Else
                        ' A bale with no issue starting at it keeps its row blank but still
                        ' advances m.
                        m = m + 1
                    End If
                    dr2.Close()
                    con2.Close()

                Catch ex As Exception
                    dr2.Close()
                    con2.Close()

                End Try
            Next
            m = 5
            read = False
            Try
                For j = qty(0) To qty(qty.Count - 1)
                    If Not qty.Contains(j) Then Continue For
                    read = False
                    startbale = 0
                    baleno = 0
                    n = 0
                    Try
                        con2.Open()
                        ' The columns come back as startbale, endbale, quantity. endbale receives
                        ' the quantity column and baleno receives the endbale column.
                        sql2 = "select distinct(startbale),endbale,quantity from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(sql2, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@startbale", CStr(j))
                        dr2 = cmd2.ExecuteReader
                        While dr2.Read
                            endbale = dr2.GetString(2)
                            startbale = dr2.GetString(0)
                            baleno = dr2.GetString(1)
                            Exit While
                        End While
                        dr2.Close()
                        con2.Close()

                    Catch ex As Exception
                        dr2.Close()
                        con2.Close()

                    End Try

                    ' Both values must be nonzero; otherwise the row stays blank.
                    If startbale <> 0 And baleno <> 0 Then
                        ' For example, startbale 7 with quantity 3 gives endbaleno 9, and received
                        ' rows are looked up as "7-…", "8-…" and "9-…" using baleno as the suffix.
                        endbaleno = startbale + endbale - 1
                        For b = startbale To endbaleno

                            read = False
                            If b = startbale Then
                            Else
                                ' j follows b so the READY label and the outer loop stay on the
                                ' current bale.
                                j = j + 1
                            End If


                            con2.Open()
                            sql2 = "select distinct(recdate),quantity from  recieved where osno=@osno and baleno=@baleno"
                            cmd2 = New MySqlCommand(sql2, con2)
                            cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                            cmd2.Parameters.AddWithValue("@baleno", b & "-" & baleno)
                            dr2 = cmd2.ExecuteReader
                            While dr2.Read
                                n = dr2.GetString(1)
                                read = True

                                Exit While
                            End While

                            If read = True Then
                                ' A received quantity larger than 1 spans consecutive bales, so j
                                ' and b move forward together for every row except the last.
                                For a = 1 To n
                                    mysheet.Cells(m, 11) = "READY" & j
                                    mysheet.Cells(m, 14) = dr2.GetString(0)

                                    If n = 1 Or a = n Then
                                    Else
                                        j = j + 1
                                        b = b + 1
                                    End If
                                    m = m + 1
                                Next
                            Else
                                m = m + 1


                            End If


                            dr2.Close()
                            con2.Close()
                        Next
                    Else
                        m = m + 1
                    End If

                Next
            Catch ex As Exception
                dr2.Close()
                con2.Close()

            End Try

            Try
                m = 5
                For k = qty(0) To qty(qty.Count - 1)
                    If Not qty.Contains(k) Then Continue For
                    startbale = 0
                    baleno = 0
                    read = False
                    packbaleno = ""
                    n = 0
                    Try
                        con2.Open()
                        ' The columns come back as quantity, startbale, endbale, so n receives the
                        ' quantity and baleno receives endbale.
                        sql2 = "select distinct(quantity),startbale,endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(sql2, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@startbale", CStr(k))
                        dr2 = cmd2.ExecuteReader
                        While dr2.Read
                            startbale = dr2.GetString(1)
                            baleno = dr2.GetString(2)
                            n = dr2.GetString(0)
                            read = True
                            Exit While
                        End While

                        dr2.Close()
                        con2.Close()
                        If read = True Then
                            ' The issue covers bales startbale through startbale+n-1, and each one
                            ' is looked up in packingdetail by CarpetNo "x-baleno".
                            endbaleno = startbale + n - 1
                            For x As Integer = startbale To endbaleno
                                read = False
                                Try
                                    ' Packing lookups use con3, so con2 has already been closed at
                                    ' this point.
                                    con3.Open()
                                    sql2 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                                    cmd2 = New MySqlCommand(sql2, con3)
                                    cmd2.Parameters.AddWithValue("@orderno", txtodrno.Text)
                                    cmd2.Parameters.AddWithValue("@carpetno", x & "-" & baleno)
                                    dr2 = cmd2.ExecuteReader
                                    While dr2.Read
                                        read = True
                                        Exit While
                                    End While
                                    If read = True Then
                                        mysheet.Cells(m, 15) = dr2.GetString(0)
                                        ' Column 16 is set to 0 for each bale found in a packing
                                        ' list.
                                        mysheet.Cells(m, 16) = 0
                                        m = m + 1
                                        If n = 1 Or x = endbaleno Then
                                        Else
                                            k = k + 1
                                        End If

                                    Else
                                        m = m + 1
                                        ' A bale with no packing list keeps its row blank, and k
                                        ' still follows x until the issue's last bale.
                                        If x <> endbaleno Then k = k + 1
                                    End If

                                    dr2.Close()
                                    con3.Close()

                                Catch ex As Exception
                                    dr2.Close()
                                    con3.Close()

                                End Try
                            Next
                        Else
                            ' A bale with no issue starting at it gets a blank packing row.
                            m = m + 1

                        End If
                    Catch ex As Exception
                        dr2.Close()
                        con2.Close()

                    End Try
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        ' Excel is made visible before saving, so the user sees the report even if the save fails.
        excel.Application.Visible = True
        Try
            ' Saving under a timestamped name leaves the template unchanged. If SaveAs throws, the
            ' error is shown and the COM objects are still released.
            mybook.SaveAs(Application.StartupPath + "\Common Files\XL_report\Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Excel, the workbook and the sheet are passed to releaseObject whether or not SaveAs
            ' succeeded.
            releaseObject(excel)
            releaseObject(mybook)
            releaseObject(mysheet)
        End Try

    End Function
End Class
