' Builds an Excel invoice from one packing list and can also record the invoice totals in the
' database. The packing list's header and party text fill the top of the sheet. Every quality and
' design pair in its detail rows is then walked size by size. Each size that the chosen rate query
' returns a row for becomes one sheet line; in one mode, each distinct rate of a size becomes its
' own line. Which radio button is checked decides whether the rate comes from the buyer rate
' table, the order sheet or the packing detail itself. Running totals of pieces, area and amount
' feed the optional invoice insert and the amount in words at the foot.
Imports MySql.Data.MySqlClient
Partial Public Class Invice
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills the invoice template from the packing list in Pac_No and saves it under Common
    ''' Files\XL_report. Item rows start at sheet row 12. The amount in words goes to row 46. It
    ''' always returns Nothing. cp heads the sheet with the company's own name and address (the
    ''' "_cp" layout, as PakingList.pack_cp).
    ''' </summary>
    Public Function qualty_design_Siz2(Optional ByVal cp As Boolean = False)


        Dim newstr As String


        Dim cmd As New MySqlCommand
        Dim cmdget As New MySqlCommand
        Dim cmdbuyrate As New MySqlCommand
        Dim rdget As MySqlDataReader
        Dim rdbuy As MySqlDataReader
        Dim r As MySqlDataReader
        Dim str As String
        Dim color As String
        Dim rate_query As String

        Dim totalpcs As Integer
        Dim rate As Decimal
        Dim inin As Integer
        Dim pcs_Inpack As Short
        Dim r2 As MySqlDataReader
        Dim totalArea As Decimal = 0

        Dim r22 As MySqlDataReader
        Dim sdfj As Microsoft.Office.Interop.Excel.Range
        Dim osnostr As String
        Dim ratecal As Decimal
        Dim newstr4 As String
        Dim sizes As String
        Dim Sn As Integer
        Dim start As Integer
        Dim q As Integer

        Dim app As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook

        Dim newstr1 As String
        Dim newstr2 As String


        Dim sts() As String

        Dim cm() As String
        Dim size1() As String
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        Dim colr As Integer
        Dim unit As String
        Dim tt As List(Of String)
        Dim totalpcss As Integer
        Dim total_ft_mtr As Decimal
        Dim outerTotal As Decimal
        Dim PartyDetail As String
        Dim v As String

        Dim qua_entry As String
        Dim r112 As MySqlDataReader
        Dim r113 As MySqlDataReader
        Dim QualityList As List(Of String)
        Dim Txt_box As String
        Dim Qualitys As List(Of String)
        Dim Designs As List(Of String)
        Dim pcs_list As List(Of String)
        Dim hsn_code As String
        Dim order_no As String
        Dim shape As String
        Dim UpperStr As String
        Dim script As String
        Try
        ' One fixed company name opens Invoice _P.xlsx and every other company opens Invoice
        ' _S.xlsx. Both files sit under Common Files\ReportToExcel below the startup folder.
        If CompanyNam = "NORTHWIND TEXTILE HOUSE" Then
            xlWorkBook = app.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\Invoice _P.xlsx")
        Else
            xlWorkBook = app.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\Invoice _S.xlsx")
        End If


        xlWorkSheet1 = xlWorkBook.Worksheets("sheet1")
        If cp Then
            xlWorkSheet1.Cells(1, 1) = CompanyNam
            xlWorkSheet1.Cells(2, 1) = CompanyAddress1
        End If


        xlWorkSheet1.Cells(8, 13) = odrno_dat

        ' Only the first packinggeneral row for Pac_No is read. Its fifth column goes to row 7 and
        ' its sixth is the unit code. If there is no row, Read returns False and GetString throws,
        ' so the outer Catch closes Excel and shows the message.
        qua_entry = "select * from packinggeneral where packingListNo=@pac"
        cmd = New MySqlCommand(qua_entry, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        r113 = cmd.ExecuteReader
        v = ""
        r113.Read()
        v = r113.GetString(4)
        unit = r113.GetString(5)
        r113.Close()


        ' Only the first packinginfo row is used. Its fifth column is the multi-line party block,
        ' which is written from row 9 down and later stored as @detail.
        qua_entry = "select * from packinginfo where packingListNo=@pac"
        cmd = New MySqlCommand(qua_entry, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)

        r112 = cmd.ExecuteReader
        r112.Read()

        UpperStr = r112.GetString(4)
        PartyDetail = r112.GetString(5)
        Txt_box = r112.GetString(15)

        ' A multiline TextBox splits the stored text into its lines, so each line lands in its own
        ' cell of column 2, starting at row 9.
        Dim UpperLow As New System.Windows.Forms.TextBox
        UpperLow.Multiline = True
        UpperLow.Text = UpperStr

        For i = 0 To (UpperLow.Lines.Length - 1) Step 1
            xlWorkSheet1.Cells(9 + i, 2) = UpperLow.Lines(i)
        Next i

        xlWorkSheet1.Cells(7, 2) = v
        xlWorkSheet1.Cells(8, 3) = Inv_No

        r112.Close()


        ' sts is never filled. Only its length of 2001 is used, as the upper bound of the
        ' character scan in the size parser.
        cm = New String(2000) {}
        size1 = New String(2000) {}
        sts = New String(2000) {}

        Sn = 0
        outerTotal = 0
        total_ft_mtr = 0
        colr = 0
        totalpcss = 0
        q = 0
        ' The one-letter unit code becomes the word that calculateArea receives. Any other code,
        ' including an empty one, falls back to "Piece".
        If unit = "M" Then
            unit = "Meter"
        ElseIf unit = "F" Then
            unit = "Feet"
        ElseIf unit = "Y" Then
            unit = "Yard"

        ElseIf unit = "I" Then
            unit = "Inch"
        Else
            unit = "Piece"
        End If

        ratecal = 0
        qua_entry = "select distinct(quality) from packingdetail where packingListNo=@pac"
        cmd = New MySqlCommand(qua_entry, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        r22 = cmd.ExecuteReader
        QualityList = New List(Of String)
        Qualitys = New List(Of String)
        Designs = New List(Of String)
        tt = New List(Of String)
        pcs_list = New List(Of String)

        While r22.Read
            QualityList.Add(r22.GetString(0))
        End While
        r22.Close()

        ' list_osno is read once here and is used only by the sheetdetails rate query of
        ' RadioButton12.
        osnostr = list_osno


        For q = 0 To QualityList.Count - 1

            qua_entry = "select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality"
            cmd = New MySqlCommand(qua_entry, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", QualityList(q))
            rdget = cmd.ExecuteReader
            While rdget.Read

                ' Qualitys and Designs grow as parallel lists, one entry per distinct pair, so
                ' index q in the next loop names one pair. For example, quality A with designs D1
                ' and D2 and quality B with D3 give (A,D1), (A,D2) and (B,D3).
                Qualitys.Add(QualityList(q))
                Designs.Add(rdget.GetString(0))

            End While
            rdget.Close()
        Next


        Dim line_areas As New List(Of String)




        ' inin counts the item lines written across all pairs, so row 12 + inin is always the next
        ' free sheet row.
        totalpcs = 0
        inin = 0

        For q = 0 To Qualitys.Count - 1

            Dim area_pcs As Decimal = 0
            pcs_Inpack = 0
            Dim size_str As String = ""

            area_pcs = 0
            pcs_Inpack = 0
            Dim flag As Boolean = False
            ' For RadioButton10, flag records whether buyerrate holds any rate for this pair. A
            ' failed lookup is swallowed and leaves flag False, which later forces the rate to 0
            ' for the pair.
            If RadioButton10.Checked = True Then
                Try
                    con3.Open()
                    rate_query = "select rate from buyerrate where quality=@quality and design=@design"
                    cmdbuyrate = New MySqlCommand(rate_query, con3)
                    cmdbuyrate.Parameters.AddWithValue("@quality", Qualitys(q))
                    cmdbuyrate.Parameters.AddWithValue("@design", Designs(q))
                    rdbuy = cmdbuyrate.ExecuteReader
                    While rdbuy.Read
                        flag = True
                        Exit While
                    End While
                Catch ex As Exception
                Finally
                    If rdbuy IsNot Nothing Then rdbuy.Close()
                    con3.Close()
                End Try
            End If

            ' r22 keeps con busy for the whole size loop, so the rate and detail queries run on
            ' con3 and con1. A MySQL connection allows only one open reader at a time.
            qua_entry = "select distinct(size) from packingdetail where packinglistno=@pac and quality=@quality and design=@design"
            cmd = New MySqlCommand(qua_entry, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", Qualitys(q))
            cmd.Parameters.AddWithValue("@design", Designs(q))
            r22 = cmd.ExecuteReader
            rate = 0
            While r22.Read
                Try
                    con3.Open()
                    ' With RadioButton10 and a buyer rate, that single rate serves every size.
                    ' RadioButton13 lists each distinct rate of the size. RadioButton12 looks the
                    ' size up in sheetdetails by list_osno. Every other case lists the packing
                    ' detail rate of each row of the size.
                    If RadioButton10.Checked = True And flag = True Then
                        rate_query = "select rate from buyerrate where quality=@quality and design=@design"
                    ElseIf RadioButton13.Checked = True Then
                        rate_query = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                    ElseIf RadioButton12.Checked = True Then
                        rate_query = "select rate from sheetdetails where osno=@osno and  quality=@quality and design=@design and siz=@size"
                    Else
                        rate_query = "select rate from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                    End If
                    cmdbuyrate = New MySqlCommand(rate_query, con3)
                    ' @pac and @osno are added to every command even when the chosen text does not
                    ' use them, while @size is added only when the text contains it.
                    cmdbuyrate.Parameters.AddWithValue("@pac", Pac_No)
                    cmdbuyrate.Parameters.AddWithValue("@osno", osnostr)
                    cmdbuyrate.Parameters.AddWithValue("@quality", Qualitys(q))
                    cmdbuyrate.Parameters.AddWithValue("@design", Designs(q))
                    If rate_query.Contains("@size") Then
                        cmdbuyrate.Parameters.AddWithValue("@size", r22.GetString(0))
                    End If
                    rdbuy = cmdbuyrate.ExecuteReader
                    While rdbuy.Read

                        rate = 0
                        pcs_Inpack = 0
                        Try
                            con1.Open()
                            rate = 0
                            ' Only RadioButton10 and RadioButton12 take the rate from the rate
                            ' query here. RadioButton13 takes it from each detail row below, and
                            ' RadioButton11 and RadioButton10 without a buyer rate end at 0.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Then
                                rate = rdbuy.GetString(0)
                            End If
                            ' Without a rate filter, all detail rows of the size are summed into
                            ' one line. With RadioButton13 the rows are also filtered by the
                            ' current rate, so each distinct rate yields its own line.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Or RadioButton11.Checked = True Then
                                str = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size "
                            Else
                                str = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size and rate=@rate"
                            End If


                            cmdget = New MySqlCommand(str, con1)
                            cmdget.Parameters.AddWithValue("@pac", Pac_No)
                            cmdget.Parameters.AddWithValue("@quality", Qualitys(q))
                            cmdget.Parameters.AddWithValue("@design", Designs(q))
                            cmdget.Parameters.AddWithValue("@size", r22.GetString(0))
                            If str.Contains("@rate") Then
                                cmdget.Parameters.AddWithValue("@rate", rdbuy.GetString(0))
                            End If
                            r2 = cmdget.ExecuteReader
                            ' area_pcs adds cAREA over every matching detail row. hsn_code, size_str and
                            ' pcs_Inpack keep the values of the last row. For example, two rows of
                            ' area 2.5 with a last pcs of 4 and a rate of 10 give 5 in column 10,
                            ' 20 in column 11 and 200.00 in column 13.
                            While r2.Read


                                size_str = r2.GetString(4)
                                color = r2.GetString(3)


                                order_no = r2.GetString(13)

                                shape = r2.GetString(8)

                                hsn_code = r2.GetString(19)
                                ' A pieces value that is not numeric or exceeds the Short range
                                ' throws here. The handler below closes r2 and con1 and rethrows
                                ' it.
                                pcs_Inpack = CShort(r2.GetString(7))


                                calculateArea(size_str, unit)
                                area_pcs = area_pcs + cAREA


                                ' Under RadioButton13 the rate of the last row wins, but the rows
                                ' were already filtered by that rate, so they all carry the same
                                ' value.
                                If RadioButton13.Checked = True Then
                                    rate = r2.GetString(12)
                                ElseIf RadioButton11.Checked = True Then
                                    rate = 0

                                ElseIf RadioButton10.Checked = True And flag = False Then
                                    rate = 0

                                End If
                            End While
                            r2.Close()
                            con1.Close()
                        Catch ex As Exception
                            ' Closing the detail reader and con1 before rethrowing leaves only r22
                            ' and con3 for the outer handlers to close.
                            If r2 IsNot Nothing Then r2.Close()
                            con1.Close()
                            Throw
                        End Try
                        pcs_list.Add(pcs_Inpack)
                        xlWorkSheet1.Cells(12 + inin, 1) = " " & Qualitys(q)
                        xlWorkSheet1.Cells(12 + inin, 4) = " " & hsn_code

                        xlWorkSheet1.Cells(12 + inin, 5) = " " & Designs(q)

                        sizes = size_str
                        newstr1 = ""
                        newstr4 = ""


                        ' Every position up to 2001 is scanned, and Mid returns an empty string
                        ' past the end. The last X or x splits the size: "5.6X8.2" gives "5.6" and
                        ' "8.2", shown as 5'6 and 8'2 in columns 6 and 8. A size without an X
                        ' leaves both cells empty.
                        For start = 1 To sts.Length

                            If Mid(sizes, start, 1) = "X" Or Mid(sizes, start, 1) = "x" Then

                                newstr1 = Mid(sizes, 1, start - 1)
                                newstr4 = Mid(sizes, (start + 1))
                            End If
                        Next


                        newstr = Replace(newstr1, ".", "'")
                        newstr2 = Replace(newstr4, ".", "'")
                        xlWorkSheet1.Cells(12 + inin, 6) = newstr
                        xlWorkSheet1.Cells(12 + inin, 7) = "X"
                        xlWorkSheet1.Cells(12 + inin, 8) = newstr2
                        xlWorkSheet1.Cells(12 + inin, 9) = pcs_Inpack
                        totalpcs = totalpcs + pcs_Inpack
                        calculateArea(size_str, unit)
                        xlWorkSheet1.Cells(12 + inin, 10) = area_pcs
                        xlWorkSheet1.Cells(12 + inin, 11) = area_pcs * pcs_Inpack
                        xlWorkSheet1.Cells(12 + inin, 12) = Format(rate, "0.00")

                        xlWorkSheet1.Cells(12 + inin, 13) = Format(rate * area_pcs * pcs_Inpack, "0.00")

                        ' outerTotal and totalArea accumulate over every line of every pair. They
                        ' feed the invoice insert and the amount in words.
                        outerTotal = outerTotal + ((area_pcs * pcs_Inpack) * rate)
                        totalArea = totalArea + (area_pcs * pcs_Inpack)
                        line_areas.Add((area_pcs * pcs_Inpack))


                        inin = inin + 1
                        area_pcs = 0
                        ' Outside RadioButton13 mode only the first rate row of a size is used, so
                        ' each size gives at most one sheet line.
                        If RadioButton13.Checked = False Then
                            Exit While
                        End If
                    End While
                    rdbuy.Close()

                Catch ex As Exception
                    ' r22 must be closed here because the rethrow skips the Close after the size
                    ' loop. Finally then closes con3, and the error reaches the outer Catch.
                    r22.Close()
                    Throw
                Finally
                    con3.Close()
                End Try

            End While
            r22.Close()

        Next
        Dim total_amtInstr As String = outerTotal


        Try
            con1.Open()

            ' With CheckBox5, the totals are written to the invoice table only when no row for
            ' this Inv_No exists yet, so rerunning the report does not add a second row. If the
            ' existence check fails, flag stays False and the insert is still tried.
            If CheckBox5.Checked = True Then
                Dim bale_count As Integer = 0
                Dim flag As Boolean = False
                Try
                    qua_entry = "select distinct(area) from invoice where invoiceno=@inv "
                    cmd = New MySqlCommand(qua_entry, con)
                    cmd.Parameters.AddWithValue("@inv", Inv_No)
                    r22 = cmd.ExecuteReader
                    While r22.Read
                        flag = True
                        Exit While
                    End While
                    r22.Close()
                Catch ex As Exception
                    r22.Close()
                End Try
                If flag = False Then
                    Try
                        ' The bale count is the number of distinct bale numbers in the packing
                        ' list.
                        qua_entry = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        cmd = New MySqlCommand(qua_entry, con)
                        cmd.Parameters.AddWithValue("@pac", Pac_No)
                        r22 = cmd.ExecuteReader
                        While r22.Read
                            bale_count = bale_count + 1
                        End While
                        r22.Close()
                    Catch ex As Exception
                        r22.Close()
                    End Try

                    ' Values are given by position for the whole invoice row, with a fixed '-' in
                    ' the thirteenth place, and the totals are sent as strings. A failure only
                    ' shows a message, and the sheet is still finished and saved.
                    str = "insert into invoice values(@inv,@pcs,@bales,@area,@amount,@buyer,@order,@t7,@t8,@t2,@t3,@t1,'-',@detail) "
                    cmdget = New MySqlCommand(str, con1)
                    cmdget.Parameters.AddWithValue("@inv", Inv_No)
                    cmdget.Parameters.AddWithValue("@pcs", CStr(totalpcs))
                    cmdget.Parameters.AddWithValue("@bales", CStr(bale_count))
                    cmdget.Parameters.AddWithValue("@area", CStr(totalArea))
                    cmdget.Parameters.AddWithValue("@amount", CStr(outerTotal))
                    cmdget.Parameters.AddWithValue("@buyer", buyer_code)
                    cmdget.Parameters.AddWithValue("@order", odrno_dat)
                    cmdget.Parameters.AddWithValue("@t7", TextBox7.Text)
                    cmdget.Parameters.AddWithValue("@t8", TextBox8.Text)
                    cmdget.Parameters.AddWithValue("@t2", TextBox2.Text)
                    cmdget.Parameters.AddWithValue("@t3", TextBox3.Text)
                    cmdget.Parameters.AddWithValue("@t1", TextBox1.Text)
                    cmdget.Parameters.AddWithValue("@detail", UpperStr)
                    cmdget.ExecuteNonQuery()

                End If

            End If
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MessageBox.Show(ex.Message)
        End Try

        ' Twelve percent is added before the conversion to words. An outerTotal of 200 gives 224,
        ' whose words from TextNumber plus " Only" go to row 46, while the line amounts in column
        ' 13 stay without it.
        total_amtInstr = (outerTotal * 12 / 100) + outerTotal
        script = TextNumber(total_amtInstr)
        xlWorkSheet1.Cells(46, 1) = script & " Only"
        ' Rows 47 and 48 repeat the two text boxes that the invoice insert also stores as @t7 and
        ' @t8.
        xlWorkSheet1.Cells(47, 1) = TextBox7.Text
        xlWorkSheet1.Cells(48, 1) = TextBox8.Text
        app.Application.Visible = True
        Try
            ' The file name carries the date and a 24-hour time. If saving fails, a name with
            ' Pac_No and the date only is tried. If that also fails, the workbook stays open and
            ' unsaved in the visible Excel window.
            xlWorkBook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(Date.Now, "dd_MM_yyyy_HH-mm-ss"))
        Catch
            Try
                xlWorkBook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(Date.Now, "dd_MM_yyyy"))
            Catch
            End Try
        End Try

        ' releaseObject drops the COM references, but Excel is not told to quit, so it keeps
        ' running with the workbook open for the user.
        app.Application.Visible = True
        releaseObject(app)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet1)
        Catch ex As Exception
            ' On any error the workbook is closed without saving and Excel quits, unlike the
            ' normal path, where Excel stays open.
            If r112 IsNot Nothing Then r112.Close()
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            app.Quit()
            If xlWorkSheet1 IsNot Nothing Then releaseObject(xlWorkSheet1)
            If xlWorkBook IsNot Nothing Then releaseObject(xlWorkBook)
            releaseObject(app)
            MessageBox.Show(ex.Message)
        End Try
        Return Nothing
    End Function

End Class
