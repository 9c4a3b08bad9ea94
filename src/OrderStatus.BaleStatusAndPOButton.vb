' Builds an Excel balance report for one order, and chooses which balance loader the Button5 click
' runs. odrno_data_PrintIV opens a workbook template. It walks every bale number in each
' sheetdetails range for the order in txtodrno and writes one worksheet row per bale. Each row's
' stage moves from ON LOOM to READY to PACKED as matching issueorder, recieved and packingdetail
' rows are found. The sheetdetails reader stays open on con for the whole walk, so each nested
' lookup runs on con1 or con2, opened and closed around its query.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient
Imports MySql.Data.MySqlClient.MySqlCommand
Imports TORVAVIK.components
Imports System.Data.DataSet
Imports Microsoft.Office.Interop
Imports Num2Alpha
Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checked state of this box and CheckBox3 picks a loader variant in Button5_Click; when
    ''' both are checked, CheckBox1 takes precedence.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Writes from row 5 down: one row per bale, plus extra rows when an issued quantity exceeds
    ''' one. Columns 11 to 16 hold stage, issue date, issue id, received date, packing list number
    ''' and a flag that is 1 until the bale is packed. con is never opened here, so it must already
    ''' be open on entry.
    ''' </summary>
    Public Function odrno_data_PrintIV()
        Dim totlbale, toquant, totlbaleissue As Integer
        Dim srno, totlbale1, iryds, recvstbale, recvendbale, toquant1, srno1 As Integer
        Dim iss_daye, balqty, issqty, ordsrno, tempno As Integer
        Dim readdate1, arn, loomno, issdat, issid, recvdate, stage, ordval, tempstr As String

        Dim tarea, thsno As String
        ' Starts a new Excel instance and opens the template from the application's startup
        ' folder; a missing template throws before any query runs.
        Dim xlApp As Excel.Application = New Excel.ApplicationClass
        Dim wb As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        Dim ws As Excel.Worksheet = CType(wb.Worksheets("sheet1"), Excel.Worksheet)

        ws.Cells(1, 1) = CompanyNam
        ws.Cells(2, 1) = CompanyAddress1
        Dim rowIndex As Integer = 5

        srno = 1
        ws.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " + Format(Date.Today, "dd.MM.yyyy")
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySqlDataReader
        Dim reader3 As MySqlDataReader
        Dim reader1 As MySqlDataReader
        Dim reader2 As MySqlDataReader
        Dim warname As String

        Dim day, jandet As Boolean

        jandet = False
        issqty = 0
        recvstbale = 0
        loomno = ""
        day = False

        Dim str, str1, sts, sts1, sts2, status As String
        str = "select * from  sheetdetails where osno=@osno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This reader stays open until the outer loop ends, and a connection with an open reader
        ' cannot run another command, which is why every lookup below uses con1 or con2.
        reader = cmd.ExecuteReader


        While reader.Read

            ' Columns 9 and 10 bound the bale numbers of this sheet line. They are read as strings
            ' and converted outside any Try, so a non-numeric or null value throws out of the
            ' method.
            recvendbale = CInt(reader.GetString(9))
            totlbale = CInt(reader.GetString(10))

            ' The range is inclusive: with 5 and 7 the loop writes bales 5, 6 and 7. If the first
            ' bound exceeds the second, this sheet line writes no rows.
            For i As Integer = recvendbale To totlbale
                recvstbale = 1
                toquant1 = 0
                totlbaleissue = 0
                Try
                    con2.Open()
                    ' Takes the first issue record whose start bale equals i; any error is
                    ' swallowed and leaves both bounds at 0.
                    sts = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale='" & CStr(i) & "'"
                    cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sts, con2)
                    cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    reader2 = cmd2.ExecuteReader

                    While reader2.Read
                        toquant1 = CInt(reader2.GetString(0))
                        totlbaleissue = CInt(reader2.GetString(1))
                        Exit While
                    End While
                    reader2.Close()
                    con2.Close()
                Catch ex As Exception
                    If reader2 IsNot Nothing Then reader2.Close()
                    con2.Close()
                End Try
                ' Runs only when an issue row supplied two non-zero bounds. The received key is
                ' built as start-end, so bounds 12 and 15 give '12-15'.
                If ((toquant1 <> 0) And (totlbaleissue <> 0)) Then

                    con2.Open()
                    sts = "select distinct(quantity) from  recieved where osno=@osno and baleno='" & CStr(toquant1) & "-" & CStr(totlbaleissue) & "'"
                    cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sts, con2)
                    cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    reader2 = cmd2.ExecuteReader

                    While reader2.Read
                        balqty = CInt(reader2.GetString(0))
                        Exit While
                    End While
                    reader2.Close()
                    con2.Close()

                End If
                con1.Open()
                str1 = "select * from  ordersheet where osno=@osno"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str1, con1)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                reader1 = cmd1.ExecuteReader

                ' Only the first ordersheet row is read, and the reader is left on it for the
                ' GetString calls below; with no row those calls throw.
                While reader1.Read
                    Exit While
                End While

                ws.Cells(rowIndex, 1) = i
                iryds = i
                warname = reader1.GetString(1)
                ordsrno = CInt(reader1.GetString(3))
                ws.Cells(rowIndex, 2) = reader1.GetString(1)
                ws.Cells(rowIndex, 3) = txtodrno.Text
                ws.Cells(rowIndex, 4) = reader.GetString(3)
                ' Stage columns start as placeholders with flag 1; the lookups below overwrite
                ' them when records are found.
                ws.Cells(rowIndex, 11) = "-----"
                ws.Cells(rowIndex, 12) = "-----"
                ws.Cells(rowIndex, 13) = "-----"
                ws.Cells(rowIndex, 14) = "-----"
                ws.Cells(rowIndex, 15) = "-----"
                ws.Cells(rowIndex, 16) = 1


                arn = ""

                con2.Open()
                ' Fetches the airno for the tno in sheetdetails column 8, leaving it empty when
                ' none matches. con2 is not closed after this query and is reused by the next one.
                sts = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sts, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", reader.GetString(8))
                reader2 = cmd2.ExecuteReader

                While reader2.Read
                    arn = reader2.GetString(0)
                    Exit While
                End While
                reader2.Close()
                ws.Cells(rowIndex, 5) = arn
                thsno = arn
                ' Values for this bale are also kept in locals so the extra rows written after the
                ' issue-quantity lookup can repeat them.
                ws.Cells(rowIndex, 6) = " " & reader.GetString(14)
                tarea = " " & reader.GetString(14)
                ws.Cells(rowIndex, 7) = reader.GetString(4)
                sts1 = reader.GetString(4)
                ws.Cells(rowIndex, 8) = reader.GetString(1)
                status = reader.GetString(1)
                ws.Cells(rowIndex, 9) = 1

                srno1 = 1
                ws.Cells(rowIndex, 10) = reader1.GetString(9)
                ordval = reader1.GetString(9)
                readdate1 = ""
                ' Uses the same start-bale match again. A row means the bale was issued, so it is
                ' marked ON LOOM with the issue date from column 1 and the id from column 3.
                sts = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale='" & CStr(i) & "'"
                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sts, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                reader2 = cmd2.ExecuteReader

                While reader2.Read
                    day = True
                    Exit While
                End While
                If (day = True) Then
                    readdate1 = reader2.GetString(2)
                    ws.Cells(rowIndex, 11) = "ON LOOM"
                    stage = "ON LOOM"
                    ws.Cells(rowIndex, 12) = reader2.GetString(1)
                    issdat = reader2.GetString(1)
                    ws.Cells(rowIndex, 13) = reader2.GetString(3)
                    issid = reader2.GetString(3)
                    ' Every reader and connection is closed here because the READY and PACKED
                    ' lookups below reopen con1 and con2.
                    reader2.Close()
                    con2.Close()
                    reader1.Close()
                    con1.Close()
                    day = False




                    toquant1 = 0
                    totlbaleissue = 0
                    recvdate = "-----"
                    ' iss_daye feeds column 16 and the extra rows; it stays 1 unless a packing
                    ' list is found.
                    iss_daye = 1
                    Try
                        con2.Open()
                        sts = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale='" & CStr(i) & "'"
                        cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sts, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        reader2 = cmd2.ExecuteReader

                        While reader2.Read
                            toquant1 = CInt(reader2.GetString(0))
                            totlbaleissue = CInt(reader2.GetString(1))
                            Exit While
                        End While
                        reader2.Close()
                        con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try
                    If ((toquant1 <> 0) And (totlbaleissue <> 0)) Then
                        con2.Open()
                        ' toquant is never assigned in this method, so it adds 0 and the key
                        ' equals the start-end pair. A matching received row upgrades the stage to
                        ' READY and puts its date in column 14.
                        sts = "select distinct(recdate) from  recieved where osno=@osno and baleno='" & CStr(toquant1 + toquant) & "-" & CStr(totlbaleissue) & "'"
                        cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sts, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        reader2 = cmd2.ExecuteReader

                        While reader2.Read
                            day = True
                            Exit While
                        End While
                        If (day = True) Then
                            ws.Cells(rowIndex, 11) = "READY"

                            ws.Cells(rowIndex, 14) = reader2.GetString(0)
                            stage = "READY"
                            recvdate = reader2.GetString(0)
                        End If
                        reader2.Close()
                        con2.Close()

                    End If

                    Try
                        con1.Open()
                        ' Packing is checked even when no READY row matched. On a match the stage
                        ' becomes PACKED, column 15 gets the packing list number, the flag drops
                        ' to 0, and issid is overwritten so extra rows show PACKED in column 13.
                        str1 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@osno and CarpetNo='" & CStr(toquant1 + toquant) & "-" & CStr(totlbaleissue) & "'"
                        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str1, con1)
                        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            ws.Cells(rowIndex, 11) = "PACKED"
                            ws.Cells(rowIndex, 15) = reader1.GetString(0)
                            ws.Cells(rowIndex, 16) = 0
                            issid = "PACKED"
                            totlbale1 = CInt(reader1.GetString(0))
                            iss_daye = 0
                            Exit While
                        End While
                        reader1.Close()
                        con1.Close()

                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try


                Else
                    ' With no issue row, the bale keeps its placeholder stage and flag 1.
                    reader2.Close()
                    con2.Close()
                    reader1.Close()
                    con1.Close()

                End If
                srno = srno + 1
                ' Moves past the main row before any extra rows are written.
                rowIndex = rowIndex + 1
                readdate1 = ""
                day = False
                ' Failures here are swallowed. issqty is reset before this lookup, so it stays 0
                ' when no row is read.
                issqty = 0
                Try

                    con1.Open()
                    sts2 = "select distinct(quantity) from  issueorder where osno=@osno  and startbale='" & CStr(i) & "'"
                    cmd3 = New MySql.Data.MySqlClient.MySqlCommand(sts2, con1)
                    cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                    reader3 = cmd3.ExecuteReader

                    While reader3.Read
                        jandet = True
                        issqty = CInt(reader3.GetString(0))
                        Exit While
                    End While
                    reader3.Close()
                    con1.Close()

                Catch ex As Exception
                    reader3.Close()
                    con1.Close()
                End Try

                ' An issued quantity above 1 covers consecutive bale numbers. With i = 10 and
                ' quantity 3, rows for 11 and 12 follow, copying this bale's order details and
                ' stage values. Column 15 shows the packing list number only when iss_daye is 0.
                If (issqty > 1) Then
                    For j As Integer = 1 To issqty - 1
                        ws.Cells(rowIndex, 1) = iryds + j
                        ws.Cells(rowIndex, 2) = warname
                        ws.Cells(rowIndex, 3) = txtodrno.Text
                        ws.Cells(rowIndex, 4) = reader.GetString(3)
                        ws.Cells(rowIndex, 5) = thsno
                        ws.Cells(rowIndex, 6) = tarea
                        ws.Cells(rowIndex, 7) = sts1
                        ws.Cells(rowIndex, 8) = status
                        ws.Cells(rowIndex, 9) = srno1
                        ws.Cells(rowIndex, 10) = ordval
                        If (balqty > 1) Then
                            balqty = balqty - 1
                            ws.Cells(rowIndex, 11) = stage
                            ws.Cells(rowIndex, 12) = issdat
                            ws.Cells(rowIndex, 13) = issid
                            ws.Cells(rowIndex, 14) = recvdate
                            ws.Cells(rowIndex, 15) = If(iss_daye = 0, CObj(totlbale1), "-----")
                            ws.Cells(rowIndex, 16) = iss_daye
                        Else
                            ws.Cells(rowIndex, 11) = stage
                            ws.Cells(rowIndex, 12) = issdat
                            ws.Cells(rowIndex, 13) = issid
                            ws.Cells(rowIndex, 14) = recvdate
                            ws.Cells(rowIndex, 15) = If(iss_daye = 0, CObj(totlbale1), "-----")
                            ws.Cells(rowIndex, 16) = iss_daye
                        End If
                        rowIndex = rowIndex + 1

                    Next j

                End If


            Next i

        End While
        reader.Close()
        ' The workbook is shown before saving. The file name appends the current time as
        ' day_month_year_hour_minute_second without zero padding, so runs in different seconds get
        ' different names. Save and release errors are ignored.
        xlApp.Application.Visible = True
        Try
            wb.SaveAs(Application.StartupPath + "\Common Files\XL_report\Ordbal_reportII" + Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(wb)
            releaseObject(ws)
        Catch ex As Exception

        End Try

    End Function

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' With both boxes empty, load_pobalszbcod4 runs. Each branch of the chain below needs at
        ' least one box filled, so exactly one loader runs per click.
        If (txtodrno.Text = "" And byercode.Text = "") Then
            load_pobalszbcod4()
        End If

        ' When byercode is filled, only the check boxes decide which load_pobalszbcod variant
        ' runs, whether or not an order number is given.
        If (txtodrno.Text = "" And byercode.Text <> "") Then

            If CheckBox1.Checked = True Then
                load_pobalszbcod3()
            ElseIf CheckBox3.Checked = True Then
                load_pobalszbcod2()

            Else
                load_pobalszbcod()

            End If

        ElseIf (txtodrno.Text <> "" And byercode.Text <> "") Then
            If CheckBox1.Checked = True Then
                load_pobalszbcod3()
            ElseIf CheckBox3.Checked = True Then
                load_pobalszbcod2()

            Else
                load_pobalszbcod()

            End If
        ElseIf (txtodrno.Text <> "" And byercode.Text = "") Then

            ' An order number alone selects the load_pobalsz variants, using the same check-box
            ' precedence.
            If CheckBox1.Checked = True Then
                load_pobalsz3()
            ElseIf CheckBox3.Checked = True Then
                load_pobalsz2()

            Else
                load_pobalsz()

            End If

        End If
    End Sub

End Class
