' Builds two Excel reports from the order tables by opening a template workbook, filling rows and
' saving a timestamped copy. The order-detail report walks order numbers, then qualities, designs,
' sizes and colors, storing each combination in index-aligned lists before a second pass sums
' quantities, converts area units and writes one row per combination. The open-balance report
' pairs quality and design for one order, then writes ordered, finished and issued counts per
' pair. Both use the shared connection con, and the detail report also opens and closes con1 and
' con2 for nested readers.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    Function load_pobalszbcod22()
        Dim appxel As New Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = appxel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Order Detail.xls")
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets("sheet1")
        Dim i_row As Integer
        Dim i, stot, ot As Integer
        i_row = 3
        ot = 0
        i = 1
        Dim desc, bal, oddnry, str As String
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader

        Dim osbl As New List(Of String)
        Dim qualit As New List(Of String)
        Dim qlty As New List(Of String)
        Dim dsign As New List(Of String)
        Dim tno As New List(Of String)
        Dim colr As New List(Of String)
        Dim sizz As New List(Of String)
        Dim qty As New List(Of String)
        Dim totqty As Integer
        Dim tot_bridge As Decimal
        Dim intotqty As Decimal

        Dim generateqty As New List(Of String)
        Dim osqulty As New List(Of String)

        ' With both a buyer code and an order number, only that order is listed; otherwise every
        ' order number for the buyer is collected. The @osno parameter is added in both cases, and
        ' the shorter query does not reference it.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            bal = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            bal = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
        cmd1.Parameters.AddWithValue("@buyercode", byercode.Text)
        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            osbl.Add(dr1.GetString(0))
        End While
        dr1.Close()
        ' osqulty and qlty stay index-aligned, so entry k pairs an order number with one of its
        ' distinct qualities.
        For i = 0 To osbl.Count - 1
            bal = "select distinct(quality) from  sheetdetails where osno=@osno"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", osbl(i))
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                osqulty.Add(osbl(i))
                qlty.Add(dr1.GetString(0))
            End While
            dr1.Close()
        Next
        ' osbl is emptied here so it can be refilled below as the per-row order-number list,
        ' aligned with sizz, qualit, dsign and colr.
        osbl.Clear()
        For i = 0 To qlty.Count - 1
            bal = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", osqulty(i))
            cmd1.Parameters.AddWithValue("@quality", qlty(i))
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                ' dr1 still holds con open, and a MySQL connection serves one open reader at a
                ' time, so the size and color queries run on con1 and con2. Each is opened per
                ' design or size row and closed after that row's reader.
                con1.Open()
                bal = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con1)
                cmd1.Parameters.AddWithValue("@osno", osqulty(i))
                cmd1.Parameters.AddWithValue("@quality", qlty(i))
                cmd1.Parameters.AddWithValue("@design", dr1.GetString(0))
                Dim dr21 As MySql.Data.MySqlClient.MySqlDataReader
                dr21 = cmd1.ExecuteReader
                Try
                    While dr21.Read
                        con2.Open()
                        Dim qry As String
                        qry = "select distinct(color) from  sheetdetails where siz=@siz and osno=@osno and quality=@quality and design=@design"
                        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(qry, con2)
                        cmd.Parameters.AddWithValue("@siz", dr21.GetString(0))
                        cmd.Parameters.AddWithValue("@osno", osqulty(i))
                        cmd.Parameters.AddWithValue("@quality", qlty(i))
                        cmd.Parameters.AddWithValue("@design", dr1.GetString(0))
                        Dim dr2 As MySql.Data.MySqlClient.MySqlDataReader
                        dr2 = cmd.ExecuteReader
                        Try
                            ' Each color row adds one complete combination, so the five lists grow
                            ' together and index i later identifies a single report row.
                            While dr2.Read
                                osbl.Add(osqulty(i))
                                sizz.Add(dr21.GetString(0))
                                qualit.Add(qlty(i))
                                dsign.Add(dr1.GetString(0))
                                colr.Add(dr2.GetString(0))
                            End While
                        Catch ex As Exception
                            Throw
                        Finally
                            dr2.Close()
                            con2.Close()
                        End Try
                    End While
                    dr21.Close()
                    con1.Close()
                Catch ex As Exception
                    dr21.Close()
                    con1.Close()
                    dr1.Close()
                    Throw
                End Try
            End While
            dr1.Close()
        Next

        tno.Clear()
        tot_bridge = 0
        intotqty = 0
        ' Second pass: one row per order, quality, design, size and color combination, starting at
        ' row 3 of the template.
        For i = 0 To dsign.Count - 1
            generateqty.Clear()
            ot = 0
            stot = 0
            bal = "select quantity from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz "
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@color", colr(i))
            cmd1.Parameters.AddWithValue("@osno", osbl(i))
            cmd1.Parameters.AddWithValue("@quality", qualit(i))
            cmd1.Parameters.AddWithValue("@design", dsign(i))
            cmd1.Parameters.AddWithValue("@siz", sizz(i))
            dr1 = cmd1.ExecuteReader
            Try
                While dr1.Read
                    ' Quantities arrive as strings and are added through implicit numeric
                    ' conversion. A non-numeric value throws, and the handler closes the workbook
                    ' and quits Excel before rethrowing.
                    ot = ot + dr1.GetString(0)
                End While
            Catch ex As Exception
                wb.Close(False)
                appxel.Quit()
                Throw
            Finally
                dr1.Close()
            End Try
            ' totqty is never reset, so it accumulates the grand total written under the last row.
            totqty = totqty + ot

            ws.Cells(i_row, 1) = i + 1
            ws.Cells(i_row, 2) = byercode.Text
            ' The leading apostrophe makes Excel keep the value as text, so codes such as those
            ' with leading zeros are not turned into numbers.
            ws.Cells(i_row, 3) = "'" & osbl(i)
            str = sizz(i)
            ws.Cells(i_row, 8) = "'" & qualit(i)
            ws.Cells(i_row, 9) = "'" & dsign(i)
            ws.Cells(i_row, 10) = "'" & colr(i)
            ws.Cells(i_row, 11) = "'" & str

            bal = "select dat,dd,len from  ordersheet where osno=@osno "
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", osbl(i))
            dr1 = cmd1.ExecuteReader
            ' The loop exits after the first row, so only the first ordersheet row for the order
            ' supplies the date, the dd value and the unit code. At least one row must match, or
            ' the GetString calls below throw.
            While dr1.Read = True
                Exit While
            End While
            oddnry = dr1.GetString(0)
            desc = dr1.GetString(1)
            Dim vlot As String
            vlot = dr1.GetString(2)
            dr1.Close()
            If vlot = "M" Then
                calculateArea(str, "Meter")
            ElseIf vlot = "F" Then
                calculateArea(str, "Feet")
            ElseIf vlot = "Y" Then
                calculateArea(str, "Yard")
            ElseIf vlot = "I" Then
                calculateArea(str, "Inch")
            ElseIf vlot = "P" Then
                calculateArea(str, "Piece")
            End If

            ' Example: cAREA 2 and ot 5 give tot_bridge 10. With unit M, intotqty is 10 × 10.74 =
            ' 107.4. With any other code, intotqty is 10 / 10.74 ≈ 0.931.
            tot_bridge = cAREA * ot
            If vlot = "M" Then
                intotqty = (tot_bridge * 10.74)
            Else
                intotqty = (tot_bridge / 10.74)
            End If

            ws.Cells(i_row, 4) = "'" & oddnry
            ws.Cells(i_row, 5) = ""
            ws.Cells(i_row, 6) = ""
            ws.Cells(i_row, 7) = "'" & desc
            ' The column order flips with the unit. For M, the multiplied figure goes in column 12
            ' and the raw area in 13. Otherwise, the raw area goes in 12 and the divided figure in
            ' 13.
            If vlot = "M" Then
                ws.Cells(i_row, 12) = intotqty
                ws.Cells(i_row, 13) = tot_bridge
            Else
                ws.Cells(i_row, 12) = tot_bridge
                ws.Cells(i_row, 13) = intotqty
            End If
            ws.Cells(i_row, 14) = ot

            i_row = i_row + 1
        Next
        ' Leaves one blank row between the last detail row and the total line.
        i_row = i_row + 1
        ws.Cells(i_row, 6) = "Total"
        ws.Cells(i_row, 14) = totqty
        appxel.Application.Visible = True
        Try
            ' Excel is already visible when the copy is saved under a name built from the current
            ' time. Any error in saving or releasing is swallowed, and the function returns
            ' nothing.
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_report\order_status" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(appxel)
            releaseObject(wb)
            releaseObject(ws)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Rows start at row 5 below the template header. Company name goes in cell A1.
    ''' </summary>
    Function load_pobal()
        Dim appxel As New Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = appxel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Report Open PO Balance.xls")
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets("sheet1")
        Dim i_row As Integer
        Dim i, itot, blntot, dtot As Integer
        i_row = 5
        itot = 0
        i = 1
        Dim invbt, bal As String
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader

        Dim tno As New List(Of String)
        Dim osbl As New List(Of String)
        Dim qualit As New List(Of String)
        Dim dsign As New List(Of String)
        Dim colr As New List(Of String)

        ws.Cells(1, 1) = CompanyNam
        bal = "select distinct(quality) from  sheetdetails where osno=@osno"
        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            qualit.Add(dr1.GetString(0))
        End While
        dr1.Close()
        For i = 0 To qualit.Count - 1
            bal = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd1.Parameters.AddWithValue("@quality", qualit(i))
            dr1 = cmd1.ExecuteReader
            ' osbl here holds the quality for each design, not an order number, so osbl(k) and
            ' dsign(k) form one quality and design pair of the order in txtodrno.
            While dr1.Read
                dsign.Add(dr1.GetString(0))
                osbl.Add(qualit(i))
            End While
            dr1.Close()
        Next

        qualit.Clear()
        For i = 0 To osbl.Count - 1
            tno.Clear()
            itot = 0
            blntot = 0
            dtot = 0
            ' Column 6 gets the ordered quantity, which is the sum of every sheetdetails quantity
            ' for the pair. It is converted from strings just as in the detail report.
            bal = "select quantity from  sheetdetails where osno=@osno and quality=@quality and design=@design "
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd1.Parameters.AddWithValue("@quality", osbl(i))
            cmd1.Parameters.AddWithValue("@design", dsign(i))
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                itot = itot + dr1.GetString(0)
            End While
            dr1.Close()

            ws.Cells(i_row, 1) = i + 1
            ws.Cells(i_row, 2) = " " & osbl(i)
            ws.Cells(i_row, 3) = " " & dsign(i)
            ws.Cells(i_row, 4) = " " & txtodrno.Text
            ' Only the first ordersheet row is read: dat goes to column 5 and dd to column 10.
            bal = "select distinct(dat),dd from  ordersheet where osno=@osno "
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
            dr1 = cmd1.ExecuteReader
            While dr1.Read = True
                Exit While
            End While
            invbt = dr1.GetString(1)
            ws.Cells(i_row, 5) = " " & dr1.GetString(0)
            dr1.Close()
            ws.Cells(i_row, 6) = itot

            ' dtot keeps the ordered total, because itot is reused for the next two figures.
            dtot = itot
            itot = 0
            bal = "select instock from  finishedstock where osno=@osno and quality=@quality and design=@design"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
            cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd1.Parameters.AddWithValue("@quality", osbl(i))
            cmd1.Parameters.AddWithValue("@design", dsign(i))
            dr1 = cmd1.ExecuteReader
            ' Column 7 counts matching finishedstock rows. The instock values themselves are not
            ' added.
            While dr1.Read
                itot = itot + 1
            End While
            dr1.Close()
            ws.Cells(i_row, 7) = itot
            blntot = itot
            itot = 0

            ' An error here closes the reader and is passed on to the caller.
            Try
                bal = "select distinct(tno) from  sheetdetails where osno=@osno and quality=@quality and design=@design "
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd1.Parameters.AddWithValue("@quality", osbl(i))
                cmd1.Parameters.AddWithValue("@design", dsign(i))
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    tno.Add(dr1.GetString(0))
                End While
                dr1.Close()
            Catch ex As Exception
                If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
                Throw
            End Try
            ' Issued quantity is the sum of issueorder quantities for every distinct tno of the
            ' pair.
            For ij As Integer = 0 To tno.Count - 1
                bal = "select quantity from  issueorder where osno=@osno and tno=@tno"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(bal, con)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd1.Parameters.AddWithValue("@tno", tno(ij))
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    itot = itot + dr1.GetString(0)
                End While
                dr1.Close()
            Next
            ws.Cells(i_row, 8) = itot
            blntot = blntot + itot
            ' Balance is ordered minus issued. For example, 100 ordered and 60 issued gives 40,
            ' and the finished-stock count does not affect it.
            ws.Cells(i_row, 9) = dtot - itot
            ws.Cells(i_row, 10) = " " & invbt
            i_row = i_row + 1
        Next
        appxel.Application.Visible = True
        Try
            ' As in the detail report, errors while saving or releasing are ignored.
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(appxel)
            releaseObject(wb)
            releaseObject(ws)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Changing the buyer code calls osnobycod.
    ''' </summary>
    Private Sub byercode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles byercode.SelectedIndexChanged
        osnobycod()
    End Sub

    Private Sub txtodrno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Any change to CheckBox2, whether checking or unchecking, leaves CheckBox1 checked.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox1.Checked = True
    End Sub
End Class
