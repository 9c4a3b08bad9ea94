' Builds an Excel stock report from a template. For each ticked category (finished stock, raw
' stock, temp stock, then one section per checked finishing process) it writes every in-stock row,
' then a Total row with the piece count and area, and finally a Grand Total row. The print method
' drives everything. The row cursor ro runs through all sections, so each section starts below the
' last, and the gap it leaves holds the next section's title at ro - 2. The str field supplies the
' sort column for every query, and the shared cAREA value is read after each calculateArea call.
' The filled workbook is shown and saved under a timestamped name.
Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel


Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appended as it stands after "order by" in each stock query, so it must hold a column list
    ''' valid for finishedstock, rawstock and tempstock before print runs.
    ''' </summary>
    Dim str As String

    ''' <summary>
    ''' Every section uses the same row layout: column 3 gets field 1, columns 4 and 5 get fields 2
    ''' and 3 as text, column 6 gets field 5, column 7 gets field 4 (also the quantity passed to
    ''' calculateArea), column 8 gets the area and column 9 gets field 0. Field 8 holds the unit
    ''' code.
    ''' </summary>
    Function print() As Boolean
        ' Declared before the Try so the outer handler can tell whether Excel was started and shut
        ' it down.
        Dim myApp As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing

        Try

            ' Per-section area totals for finished, process, temp, grand and raw. The piece
            ' counters below follow the same letters.
            Dim ft, it, tt, gt, rt As Double
            ft = 0
            tt = 0
            it = 0
            gt = 0
            rt = 0

            ' First data row of the template. The main heading cell is row 4, column 2.
            Dim ro As Integer = 7
            Dim fp, rp, tp, ip As Integer
            fp = 0
            rp = 0
            tp = 0
            ip = 0
            Dim opt As Integer
            Dim it1 As String = ""
            Dim t As Integer = 0

            myApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            Dim wb As Microsoft.Office.Interop.Excel.Workbook
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet
            ' The template is opened from the application folder and later saved under a new name
            ' with SaveAs, so the template file is not overwritten.
            wb = myApp.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\stockreport.xls")
            ws = wb.Worksheets("sheet1")
            If CheckBox9.Checked = True Then

                Dim sqlstr As String = "select * from finishedstock where instock=1 order by " & str & " "
                Dim cmd As MySqlCommand = New MySqlCommand(sqlstr, con)
                Dim dr As MySqlDataReader

                Try

                    dr = cmd.ExecuteReader()

                    While dr.Read()
                        it1 = ""
                        ' The cleanup and the title are written on every row, so when the query
                        ' returns no rows the template's own text stays in those cells.
                        ws.Cells(1, 1) = ""
                        ws.Cells(2, 1) = ""
                        ws.Cells(4, 2) = "Report For Finished  Stock"
                        ws.Cells(ro, 3) = dr.GetValue(1)
                        ' The leading apostrophe makes Excel store the value as text, which keeps
                        ' leading zeros and stops number conversion.
                        ws.Cells(ro, 4) = "'" & dr.GetValue(2)
                        ws.Cells(ro, 5) = "'" & dr.GetValue(3)
                        ws.Cells(ro, 6) = dr.GetValue(5)
                        ws.Cells(ro, 7) = dr.GetValue(4)
                        it1 = dr.GetValue(8)
                        it1 = Trim(it1)

                        ' When the unit code matches none of these, the area is 0, so no
                        ' earlier row's area is written or added to the total.
                        If it1 = "M" Then
                            calculateArea(dr.GetValue(4), "Meter")
                        ElseIf it1 = "F" Then
                            calculateArea(dr.GetValue(4), "Feet")
                        ElseIf it1 = "Y" Then
                            calculateArea(dr.GetValue(4), "Yard")
                        ElseIf it1 = "I" Then
                            calculateArea(dr.GetValue(4), "Inch")
                        ElseIf it1 = "P" Then
                            calculateArea(dr.GetValue(4), "Piece")
                        Else
                            cAREA = 0
                        End If
                        ws.Cells(ro, 8) = cAREA
                        ft = ft + cAREA
                        ws.Cells(ro, 9) = dr.GetValue(0)
                        ro = ro + 1
                        fp = fp + 1


                    End While
                    dr.Close()
                    opt = ro + 2
                    ws.Cells(ro + 1, 3) = "Total"
                    ws.Cells(ro + 1, 5) = "Pieces:"
                    ws.Cells(ro + 1, 6) = fp
                    ws.Cells(ro + 1, 7) = "Area:"
                    ws.Cells(ro + 1, 8) = ft
                    ' Worked layout: 3 rows from row 7 leave ro at 10. The Total goes on row 11
                    ' and ro becomes 15, so the next section's title lands on row 13 and its rows
                    ' start at 15.
                    ro = ro + 5

                Catch ex As Exception
                    Throw
                Finally
                    ' Closing again in Finally also covers exits by exception. On the normal path
                    ' the reader is already closed.
                    dr.Close()
                End Try

            End If

            If CheckBox10.Checked = True Then
                ' The title goes in the gap left after the finished Total. With no finished
                ' section, the heading cell at row 4 keeps whatever the template holds.
                If CheckBox9.Checked = True Then
                    ws.Cells(ro - 2, 2) = "Report For Raw Stock"
                End If

                Dim sqlstr As String = "select * from rawstock where instock=1 order by " + str + ""
                Dim cmd1 As MySqlCommand = New MySqlCommand(sqlstr, con)
                Dim dr1 As MySqlDataReader
                Try
                    dr1 = cmd1.ExecuteReader()


                    While dr1.Read()
                        it1 = ""
                        ws.Cells(ro, 3) = dr1.GetValue(1)
                        ws.Cells(ro, 4) = "'" & dr1.GetValue(2)
                        ws.Cells(ro, 5) = "'" & dr1.GetValue(3)
                        ws.Cells(ro, 6) = dr1.GetValue(5)
                        ws.Cells(ro, 7) = dr1.GetValue(4)
                        it1 = dr1.GetValue(8)
                        it1 = Trim(it1)
                        If it1 = "M" Then
                            calculateArea(dr1.GetValue(4), "Meter")
                        ElseIf it1 = "F" Then
                            calculateArea(dr1.GetValue(4), "Feet")
                        ElseIf it1 = "Y" Then
                            calculateArea(dr1.GetValue(4), "Yard")
                        ElseIf it1 = "I" Then
                            calculateArea(dr1.GetValue(4), "Inch")
                        ElseIf it1 = "P" Then
                            calculateArea(dr1.GetValue(4), "Piece")
                        Else
                            cAREA = 0
                        End If
                        ws.Cells(ro, 8) = cAREA
                        rt = rt + cAREA

                        ws.Cells(ro, 9) = dr1.GetValue(0)
                        ro = ro + 1
                        rp = rp + 1

                    End While
                    dr1.Close()
                    ws.Cells(ro + 1, 3) = "Total"
                    ws.Cells(ro + 1, 5) = "Pieces:"
                    ws.Cells(ro + 1, 6) = rp
                    ws.Cells(ro + 1, 7) = "Area:"
                    ws.Cells(ro + 1, 8) = rt
                    ro = ro + 5

                Catch ex As Exception
                    Throw
                Finally
                    dr1.Close()

                End Try

            End If

            If CheckBox12.Checked = True Then

                If (CheckBox9.Checked = True Or CheckBox10.Checked = True) Then
                    ws.Cells(ro - 2, 2) = "Report For Temp Stock"
                Else
                    ' With no earlier section, the temp title takes the main heading cell instead
                    ' of a gap.
                    ws.Cells(4, 2) = "Report For Temp Stock"
                End If
                Dim sqlstr As String = "select * from tempstock where instock=1 order by " & str & " "
                Dim cmd As MySqlCommand = New MySqlCommand(sqlstr, con)
                Dim dr As MySqlDataReader


                ' The inner Try only closes the reader, so a failed query or read jumps to the outer
                ' handler. The message is shown and nothing is saved.
                Try
                dr = cmd.ExecuteReader()

                While dr.Read()
                    it1 = ""
                    ws.Cells(ro, 3) = dr.GetValue(1)
                    ws.Cells(ro, 4) = "'" & dr.GetValue(2)
                    ws.Cells(ro, 5) = "'" & dr.GetValue(3)
                    ws.Cells(ro, 6) = dr.GetValue(5)
                    ws.Cells(ro, 7) = dr.GetValue(4)
                    it1 = dr.GetValue(8)
                    it1 = Trim(it1)
                    If it1 = "M" Then
                        calculateArea(dr.GetValue(4), "Meter")
                    ElseIf it1 = "F" Then
                        calculateArea(dr.GetValue(4), "Feet")
                    ElseIf it1 = "Y" Then
                        calculateArea(dr.GetValue(4), "Yard")
                    ElseIf it1 = "I" Then
                        calculateArea(dr.GetValue(4), "Inch")
                    ElseIf it1 = "P" Then
                        calculateArea(dr.GetValue(4), "Piece")
                    Else
                        cAREA = 0
                    End If
                    ws.Cells(ro, 8) = cAREA
                    tt = tt + cAREA
                    ws.Cells(ro, 9) = dr.GetValue(0)
                    ro = ro + 1
                    tp = tp + 1

                End While
                dr.Close()
                Finally
                    If dr IsNot Nothing Then dr.Close()
                End Try

                ws.Cells(ro + 1, 3) = "Total"
                ws.Cells(ro + 1, 5) = "Pieces:"
                ws.Cells(ro + 1, 6) = tp
                ws.Cells(ro + 1, 7) = "Area:"
                ws.Cells(ro + 1, 8) = tt
                ' Advances by 4 rather than 5, so what follows sits one row closer. For example,
                ' rows 7 and 8 give ro 9, the Total goes on row 10, ro becomes 13, and a Grand
                ' Total right after lands on row 11.
                ro = ro + 4
            End If

            If CheckBox11.Checked = True Then

                Dim i As Integer = 0
                With CheckedListBox1.SelectedIndices
                    For i = 0 To (CheckedListBox1.CheckedItems.Count - 1)

                        ' i > 0 means an earlier process section has already left a gap, so later
                        ' process titles go there too.
                        If CheckBox9.Checked = True Or CheckBox10.Checked = True Or CheckBox12.Checked = True Or i > 0 Then
                            ws.Cells(ro - 2, 2) = "Report For Finishing Process By    " & CheckedListBox1.CheckedItems(i)
                        Else
                            ws.Cells(4, 2) = "Report For Finishing Process By    " & CheckedListBox1.CheckedItems(i)
                        End If
                        Try
                        ' con2 stays open for the bale reader, so each bale's rawstock lookup runs
                        ' on con1, because a MySQL connection allows only one open reader at a
                        ' time.
                        con2.Open()
                        ' Snapshots of the running totals, which the Total row subtracts. For
                        ' example, the first process adds 4 pieces (ip becomes 4). The second
                        ' starts with ip0 at 4 and adds 3, so its Total shows 7 - 4 = 3.
                        Dim it0 As Double = it
                        Dim ip0 As Integer = ip
                        Dim finish As String
                        finish = CheckedListBox1.CheckedItems(i)
                        Dim sqlstr As String = "select tablename from finishingtype where finishingname= @finishingname "
                        Dim cmd1 As MySqlCommand = New MySqlCommand(sqlstr, con2)
                        cmd1.Parameters.AddWithValue("@finishingname", finish)
                        Dim sqlstr1 As String
                        Dim tname As String = cmd1.ExecuteScalar()
                        ' The finishing table name comes from finishingtype and is joined onto
                        ' "Finishing". Only in-stock bale numbers are read from that table.
                        sqlstr1 = "select baleno from Finishing" & tname & " where instock=1 "
                        Dim cmd2 As MySqlCommand = New MySqlCommand(sqlstr1, con2)
                        Dim dr2 As MySqlDataReader

                        dr2 = cmd2.ExecuteReader()
                        While dr2.Read()
                            ' con1 is opened and closed once per bale, so it is free again before
                            ' the next bale's query.
                            con1.Open()
                            sqlstr1 = "select * from rawstock where baleno=@baleno order by " + str + " "
                            Dim cmd3 As MySqlCommand = New MySqlCommand(sqlstr1, con1)
                            cmd3.Parameters.AddWithValue("@baleno", dr2.GetValue(0))
                            Dim dr3 As MySqlDataReader
                            dr3 = cmd3.ExecuteReader()
                            While dr3.Read()
                                it1 = ""
                                ws.Cells(ro, 3) = dr3.GetValue(1)
                                ws.Cells(ro, 4) = "'" & dr3.GetValue(2)
                                ws.Cells(ro, 5) = "'" & dr3.GetValue(3)
                                ws.Cells(ro, 6) = dr3.GetValue(5)
                                ws.Cells(ro, 7) = dr3.GetValue(4)
                                it1 = dr3.GetValue(8)
                                it1 = Trim(it1)
                                If it1 = "M" Then
                                    calculateArea(dr3.GetValue(4), "Meter")
                                ElseIf it1 = "F" Then
                                    calculateArea(dr3.GetValue(4), "Feet")
                                ElseIf it1 = "Y" Then
                                    calculateArea(dr3.GetValue(4), "Yard")
                                ElseIf it1 = "I" Then
                                    calculateArea(dr3.GetValue(4), "Inch")
                                ElseIf it1 = "P" Then
                                    calculateArea(dr3.GetValue(4), "Piece")
                                Else
                                    cAREA = 0
                                End If
                                ws.Cells(ro, 8) = cAREA
                                ' it and ip are never reset between processes; each process's
                                ' Total row shows only what was added since that process began.
                                it = it + cAREA
                                ws.Cells(ro, 9) = dr3.GetValue(0)
                                ro = ro + 1
                                ip = ip + 1

                            End While
                            dr3.Close()
                            con1.Close()


                        End While
                        ws.Cells(ro + 1, 3) = "Total"
                        ws.Cells(ro + 1, 5) = "Pieces:"
                        ws.Cells(ro + 1, 6) = ip - ip0
                        ws.Cells(ro + 1, 7) = "Area:"
                        ws.Cells(ro + 1, 8) = it - it0
                        ro = ro + 5
                        dr2.Close()
                        con2.Close()
                        Finally
                            ' With no Catch here, a failure still closes both connections and then
                            ' reaches the outer handler, which abandons the whole report.
                            con1.Close()
                            con2.Close()
                        End Try
                    Next
                End With

            End If

            ' it and ip hold the rows of every process, so the grand figures include all sections.
            ' With no section ticked, ro is still 7 and the Grand Total row lands on row 5 with
            ' zeros.
            gt = ft + rt + tt + it
            t = fp + rp + tp + ip

            ws.Cells(ro - 2, 3) = "Grand Total"
            ws.Cells(ro - 2, 5) = "Pieces:"
            ws.Cells(ro - 2, 6) = t
            ws.Cells(ro - 2, 7) = "Area:"
            ws.Cells(ro - 2, 8) = gt

            ' Excel is made visible and is not quit on this path, so the user sees the finished
            ' report.
            myApp.Application.Visible = True

            Try


                ' The file name is Label29's text, an underscore, then day_month_year
                ' hour_minute_second without leading zeros, saved in XL_Report under the
                ' application folder.
                wb.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\" & Label29.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))

                releaseObject(myApp)
                releaseObject(wb)
                releaseObject(ws)


            Catch ex As Exception

            End Try


        Catch ex As Exception
            If myApp IsNot Nothing Then
                ' Turning alerts off lets Quit close the unsaved workbook without a save prompt.
                myApp.DisplayAlerts = False
                myApp.Quit()
                releaseObject(myApp)
            End If
            ' Any failure ends here with the same message, whether it is a query or read error, a
            ' bad sort column or a missing template.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try


    End Function


End Class
