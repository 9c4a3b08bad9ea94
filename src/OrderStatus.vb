' Builds an Excel report of order balances bale by bale: each bale number in a sheetdetails range
' becomes one worksheet row, filled from the order header, the item options and a chain of status
' lookups. printII_buyercode selects orders by buyer code, order number or both and loops over all
' of them, while odrno_data_PrintIII handles only the order in txtodrno and writes 0/1 flags where
' the other writes dates and numbers. Both fill a template workbook from row 5, show Excel and
' save a timestamped copy. con carries the outer reader and must already be open; con1 and con2
' are opened and closed around each bale so nested queries can run while that reader stays open.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports MySql.Data

Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Buyer code filter, read as text; when empty, the order query in printII_buyercode drops its
    ''' buyer condition.
    ''' </summary>
    Friend WithEvents byercode As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Order number, read as text; PrintIII reports only this order, and printII_buyercode uses it
    ''' as a filter or as the sole key.
    ''' </summary>
    Friend WithEvents txtodrno As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Fills Ordbal_reportII.xls with one row per bale for every matching order, giving each bale a
    ''' status of -----, ON LOOM, READY or PACKED plus the dates and numbers found at each stage,
    ''' then shows and saves the workbook; it returns no value.
    ''' </summary>
    Function printII_buyercode()
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        Dim xlWorkSheet1 As Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet1.Cells(1, 1) = CompanyNam
        xlWorkSheet1.Cells(2, 1) = CompanyAddress1
        ' Rows 1 to 3 hold the heading, so data starts at row 5, and row1 advances once per bale.
        Dim row1 As Integer = 5
        Dim k As Integer = 1
        xlWorkSheet1.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")
        Dim sql As String
        Dim cmd As New MySqlCommand, cmd1 As New MySqlCommand, cmd2 As New MySqlCommand
        Dim uprcd As Boolean = False, recdate As String = ""
        Dim odrno As New List(Of String)
        Dim recno As String

        ' The order number narrows the query when a buyer code is also given; alone it names the order.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            sql = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        ElseIf byercode.Text = "" Then
            ' With both boxes empty this branch runs and looks for an osno equal to the empty
            ' text.
            sql = "select distinct(osno) from  ordersheet where osno=@osno"
        Else
            sql = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If

        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@buyercode", byercode.Text)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' The order numbers are collected into a list and the reader closed first, so con is free
        ' for the sheetdetails reader opened for each order below.
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            odrno.Add(rd.GetString(0))
        End While
        rd.Close()


        For rcount As Integer = 0 To odrno.Count - 1
            ' Every sheetdetails row of the order describes one item together with the bale range
            ' it covers.
            sql = "select * from  sheetdetails where osno=@osno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", odrno.Item(rcount))
            rd = cmd.ExecuteReader
            While rd.Read
                ' Columns 9 and 10 hold the first and last bale numbers as text and are converted
                ' to Integer here; a row with 101 and 103 yields rows for bales 101, 102 and 103,
                ' and a start above the end yields none.
                Dim bale As Integer = rd.GetString(9)
                Dim endbale As Integer = rd.GetString(10)
                For rcount1 As Integer = bale To endbale
                    Dim bale2 As Integer = rcount1
                    uprcd = False
                    ' con1 is opened for every bale, so every branch below must close it again
                    ' before the next bale, or the next Open call fails on an already open
                    ' connection.
                    con1.Open()
                    Dim mr_str As String = "select * from  ordersheet where osno=@osno"
                    cmd1 = New MySqlCommand(mr_str, con1)
                    cmd1.Parameters.AddWithValue("@osno", odrno.Item(rcount))
                    Dim mr As MySqlDataReader = cmd1.ExecuteReader
                    ' Reads only the first ordersheet row and leaves mr positioned on it, so
                    ' GetString(1) and GetString(9) below take order header fields from that row.
                    While mr.Read
                        Exit While
                    End While
                    xlWorkSheet1.Cells(row1, 1) = bale2
                    xlWorkSheet1.Cells(row1, 2) = mr.GetString(1)
                    xlWorkSheet1.Cells(row1, 3) = odrno.Item(rcount)
                    xlWorkSheet1.Cells(row1, 4) = rd.GetString(3)
                    ' Columns 11 to 15 start as placeholders, and column 16 as 1, until the status
                    ' checks below replace them.
                    xlWorkSheet1.Cells(row1, 11) = "-----"
                    xlWorkSheet1.Cells(row1, 12) = "-----"
                    xlWorkSheet1.Cells(row1, 13) = "-----"
                    xlWorkSheet1.Cells(row1, 14) = "-----"
                    xlWorkSheet1.Cells(row1, 15) = "-----"
                    xlWorkSheet1.Cells(row1, 16) = 1

                    Dim arin As String = ""
                    con2.Open()
                    sql = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                    cmd2 = New MySqlCommand(sql, con2)
                    cmd2.Parameters.AddWithValue("@osno", odrno.Item(rcount))
                    cmd2.Parameters.AddWithValue("@tno", rd.GetString(8))
                    ' Only the first airno for the item's tno (sheetdetails column 8) is kept; rd4
                    ' is closed before the next query because con2 can hold only one open reader.
                    Dim rd4 As MySqlDataReader = cmd2.ExecuteReader
                    While rd4.Read
                        arin = rd4.GetString(0)
                        Exit While
                    End While
                    rd4.Close()
                    ' Columns 5 to 8 come from the current sheetdetails row, column 9 is 1 for
                    ' each bale, and column 10 comes from the order header.
                    xlWorkSheet1.Cells(row1, 5) = " " & (rd.GetString(2))
                    xlWorkSheet1.Cells(row1, 6) = " " & (rd.GetString(14))
                    xlWorkSheet1.Cells(row1, 7) = (rd.GetString(4))
                    xlWorkSheet1.Cells(row1, 8) = (rd.GetString(1))
                    xlWorkSheet1.Cells(row1, 9) = 1
                    xlWorkSheet1.Cells(row1, 10) = mr.GetString(9)
                    'now recieved check start
                    recno = ""
                    ' An issueorder row whose startbale equals this bale marks it ON LOOM; its dat
                    ' and id go to columns 12 and 13 and its slipno into recno.
                    sql = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                    cmd2 = New MySqlCommand(sql, con2)
                    cmd2.Parameters.AddWithValue("@osno", odrno.Item(rcount))
                    cmd2.Parameters.AddWithValue("@startbale", CStr(bale2))
                    Dim rd5 As MySqlDataReader = cmd2.ExecuteReader
                    While rd5.Read
                        uprcd = True
                        Exit While
                    End While
                    If uprcd = True Then
                        recno = rd5.GetString(2)
                        xlWorkSheet1.Cells(row1, 11) = "ON LOOM"
                        xlWorkSheet1.Cells(row1, 12) = rd5.GetString(1)
                        xlWorkSheet1.Cells(row1, 13) = rd5.GetString(3)
                        ' Everything is closed here so con2 and con1 can be reopened for the
                        ' follow-up queries.
                        rd5.Close()
                        con2.Close()
                        mr.Close()
                        con1.Close()
                        uprcd = False
                        Dim bal1 As Integer = 0
                        Dim bal2 As Integer = 0
                        ' Re-reads the start and end of the same issue; if the query throws, bal1
                        ' and bal2 stay 0.
                        Try
                            con2.Open()
                            sql = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                            cmd2 = New MySqlCommand(sql, con2)
                            cmd2.Parameters.AddWithValue("@osno", odrno.Item(rcount))
                            cmd2.Parameters.AddWithValue("@startbale", CStr(bale2))
                            rd5 = cmd2.ExecuteReader
                            While rd5.Read
                                bal1 = rd5.GetString(0)
                                bal2 = rd5.GetString(1)
                                Exit While
                            End While
                            rd5.Close()
                            con2.Close()
                        Catch ex As Exception
                            rd5.Close()
                            con2.Close()

                        End Try
                        ' The received key is the issued range written as start-end, so an issue
                        ' from 101 to 105 is looked up as baleno 101-105; when either bound is 0
                        ' the READY check is skipped.
                        If bal1 <> 0 And bal2 <> 0 Then
                            con2.Open()
                            sql = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                            cmd2 = New MySqlCommand(sql, con2)
                            cmd2.Parameters.AddWithValue("@osno", odrno.Item(rcount))
                            cmd2.Parameters.AddWithValue("@baleno", bal1 & "-" & bal2)
                            rd5 = cmd2.ExecuteReader
                            While rd5.Read
                                uprcd = True
                                Exit While
                            End While
                            If uprcd = True Then
                                ' READY replaces ON LOOM and column 14 gets the receipt date.
                                xlWorkSheet1.Cells(row1, 11) = "READY"
                                xlWorkSheet1.Cells(row1, 14) = rd5.GetString(0)
                            End If
                            rd5.Close()
                            con2.Close()
                        End If
                        ' The packing check runs for every issued bale with the same start-end key
                        ' as CarpetNo, including 0-0 when the range lookup found nothing.
                        Try
                            con1.Open()
                            Dim mr_str1 As String = "select distinct(PackingListNo) from  packingdetail where OrderNo=@OrderNo and CarpetNo=@CarpetNo"
                            cmd1 = New MySqlCommand(mr_str1, con1)
                            cmd1.Parameters.AddWithValue("@OrderNo", odrno.Item(rcount))
                            cmd1.Parameters.AddWithValue("@CarpetNo", bal1 & "-" & bal2)
                            mr = cmd1.ExecuteReader
                            While mr.Read
                                ' PACKED overrides any earlier status; column 15 gets the packing
                                ' list number and column 16 drops to 0, so column 16 holds 1 only
                                ' for bales not yet packed.
                                xlWorkSheet1.Cells(row1, 11) = "PACKED"
                                xlWorkSheet1.Cells(row1, 15) = mr.GetString(0)
                                xlWorkSheet1.Cells(row1, 16) = 0
                                Exit While
                            End While
                            mr.Close()
                            con1.Close()
                        Catch ex As Exception
                            mr.Close()
                            con1.Close()

                        End Try

                    Else
                        ' A bale with no issue record keeps its placeholders; only the reader and
                        ' connections are closed.
                        rd5.Close()
                        con2.Close()
                        mr.Close()
                        con1.Close()

                    End If

                    'now recieved check end
                    k = k + 1
                    row1 = row1 + 1
                    recno = ""
                    uprcd = False
                Next
            End While
            ' Closing rd frees con for the next order's sheetdetails reader.
            rd.Close()
        Next
        ' Excel is made visible before saving, so the filled workbook stays open for the user.
        xlApp.Application.Visible = True
        Try
            ' The copy is named with the current time in d_M_yyyy_H_m_s form; any failure in
            ' SaveAs or the release calls is caught and ignored, and releaseObject is reached only
            ' after SaveAs succeeds.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Ordbal_reportII" & (Format(DateAndTime.Now, "d_M_yyyy_H_m_s")))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet1)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' printII_buyercode's bale status report for the one order in txtodrno, with no buyer code.
    ''' </summary>
    Function odrno_data_PrintII()
        ' printII_buyercode reads both combo boxes itself, so the filter applied follows whatever
        ' byercode and txtodrno hold at the moment of the call.
        printII_buyercode()
    End Function
    ''' <summary>
    ''' Fills ordbal_report.xls for the single order in txtodrno; where printII_buyercode writes
    ''' dates and numbers, columns 12, 14 and 15 here get 1 when the bale is on loom, received or
    ''' packed, and column 16 drops to 0 once packed, so each column can be summed to count bales
    ''' per stage.
    ''' </summary>
    Public Function odrno_data_PrintIII()
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\ordbal_report.xls")
        Dim xlWorkSheet1 As Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet1.Cells(1, 1) = CompanyNam
        xlWorkSheet1.Cells(2, 1) = CompanyAddress1
        Dim row1 As Integer = 5
        Dim i As Integer = 1
        xlWorkSheet1.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")
        Dim sql As String
        Dim cmd As New MySqlCommand, cmd1 As New MySqlCommand, cmd2 As New MySqlCommand
        Dim uprcd As Boolean = False, recdate As String = ""
        sql = "select * from  sheetdetails where osno=@osno"

        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This reader on con stays open for the whole run, so every nested query must go through
        ' con1 or con2.
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            Dim bale As Integer = rd.GetString(9)
            Dim endbale As Integer = rd.GetString(10)
            ' Each bale number in the row's range produces one worksheet row, as in
            ' printII_buyercode.
            For rcount1 As Integer = bale To endbale
                Dim bale2 As Integer = rcount1
                uprcd = False
                ' con1 is opened per bale and every branch below closes it before the next bale.
                con1.Open()
                Dim mr_str As String = "select * from  ordersheet where osno=@osno"
                cmd1 = New MySqlCommand(mr_str, con1)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                Dim mr As MySqlDataReader = cmd1.ExecuteReader
                While mr.Read
                    Exit While
                End While
                xlWorkSheet1.Cells(row1, 1) = bale2
                xlWorkSheet1.Cells(row1, 2) = mr.GetString(1)
                xlWorkSheet1.Cells(row1, 3) = txtodrno.Text
                xlWorkSheet1.Cells(row1, 4) = rd.GetString(3)
                ' Status starts as --- with all stage flags 0 and the unpacked flag 1.
                xlWorkSheet1.Cells(row1, 11) = "---"
                xlWorkSheet1.Cells(row1, 12) = 0
                xlWorkSheet1.Cells(row1, 13) = "-----"
                xlWorkSheet1.Cells(row1, 14) = 0
                xlWorkSheet1.Cells(row1, 15) = 0
                xlWorkSheet1.Cells(row1, 16) = 1
                Dim arin As String = ""
                con2.Open()
                sql = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                cmd2 = New MySqlCommand(sql, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", rd.GetString(8))
                Dim rd4 As MySqlDataReader = cmd2.ExecuteReader
                While rd4.Read
                    arin = rd4.GetString(0)
                    Exit While
                End While
                rd4.Close()
                ' Column 5 gets the first airno for the item's tno, or stays empty when
                ' orderoptions has none.
                xlWorkSheet1.Cells(row1, 5) = arin
                xlWorkSheet1.Cells(row1, 6) = " " & (rd.GetString(2))
                xlWorkSheet1.Cells(row1, 7) = (rd.GetString(4))
                xlWorkSheet1.Cells(row1, 8) = (rd.GetString(1))
                xlWorkSheet1.Cells(row1, 9) = 1
                xlWorkSheet1.Cells(row1, 10) = mr.GetString(9)
                'now recieved check start
                recdate = ""
                ' An issueorder row whose startbale equals this bale marks it ON LOOM.
                sql = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                cmd2 = New MySqlCommand(sql, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@startbale", CStr(bale2))
                Dim rd2 As MySqlDataReader = cmd2.ExecuteReader
                While rd2.Read
                    uprcd = True
                    Exit While
                End While
                If uprcd = True Then
                    ' recdate takes the slipno field of the issue row.
                    recdate = rd2.GetString(2)
                    xlWorkSheet1.Cells(row1, 11) = "ON LOOM"
                    xlWorkSheet1.Cells(row1, 12) = 1
                    xlWorkSheet1.Cells(row1, 13) = rd2.GetString(3)
                    ' Both readers and connections are closed so con2 and con1 can be reopened
                    ' below.
                    rd2.Close()
                    con2.Close()
                    mr.Close()
                    con1.Close()
                    uprcd = False
                    Dim bal1 As Integer = 0
                    Dim bal2 As Integer = 0
                    ' If this range lookup throws, bal1 and bal2 stay 0 and the READY check is
                    ' skipped.
                    Try
                        con2.Open()
                        sql = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(sql, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@startbale", CStr(bale2))
                        rd2 = cmd2.ExecuteReader
                        While rd2.Read
                            bal1 = rd2.GetString(0)
                            bal2 = rd2.GetString(1)
                            Exit While
                        End While
                        rd2.Close()
                        con2.Close()
                    Catch ex As Exception
                        rd2.Close()
                        con2.Close()

                    End Try
                    If bal1 <> 0 And bal2 <> 0 Then
                        con2.Open()
                        sql = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                        cmd2 = New MySqlCommand(sql, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        ' The baleno key is the issued range as start-end, for example 101-105.
                        cmd2.Parameters.AddWithValue("@baleno", bal1 & "-" & bal2)
                        rd2 = cmd2.ExecuteReader
                        While rd2.Read
                            uprcd = True
                            Exit While
                        End While
                        If uprcd = True Then
                            xlWorkSheet1.Cells(row1, 11) = "READY"
                            ' A received row sets the READY status and its flag in column 14.
                            xlWorkSheet1.Cells(row1, 14) = 1
                        End If
                        rd2.Close()
                        con2.Close()
                    End If
                    ' The packing check runs for every issued bale, using the same start-end key
                    ' as CarpetNo.
                    Try
                        con1.Open()
                        Dim mr_str1 As String = "select distinct(PackingListNo) from  packingdetail where OrderNo=@OrderNo and CarpetNo=@CarpetNo"
                        cmd1 = New MySqlCommand(mr_str1, con1)
                        cmd1.Parameters.AddWithValue("@OrderNo", txtodrno.Text)
                        cmd1.Parameters.AddWithValue("@CarpetNo", bal1 & "-" & bal2)
                        mr = cmd1.ExecuteReader
                        While mr.Read
                            ' PACKED sets column 15 to 1 and column 16 to 0, overriding earlier
                            ' statuses.
                            xlWorkSheet1.Cells(row1, 11) = "PACKED"
                            xlWorkSheet1.Cells(row1, 15) = 1
                            xlWorkSheet1.Cells(row1, 16) = 0
                            Exit While
                        End While
                        mr.Close()
                        con1.Close()
                    Catch ex As Exception
                        mr.Close()
                        con1.Close()

                    End Try

                Else
                    ' Bales never issued keep their defaults; only the reader and connections are
                    ' closed.
                    rd2.Close()
                    con2.Close()
                    mr.Close()
                    con1.Close()

                End If

                'now recieved check end
                i = i + 1
                row1 = row1 + 1
                recdate = ""
                uprcd = False
            Next
        End While
        ' The outer reader is closed only after every sheetdetails row of the order is processed.
        rd.Close()

        xlApp.Application.Visible = True
        Try
            ' Saves under Print_ordbal plus the timestamp; a failure is swallowed and the release
            ' calls are then skipped.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_ordbal" & (Format(DateAndTime.Now, "d_M_yyyy_H_m_s")))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet1)
        Catch ex As Exception

        End Try
    End Function
End Class
