' Builds an invoice in an Excel workbook opened from a template for the current packing list and
' invoice number, and can also save a summary row to the invoice table. Header cells come from the
' packinggeneral and packinginfo rows. The packingdetail rows are then grouped by quality and
' design, and each pair gets one sheet row with its piece count, area and buyer rate. The computed
' amount is adjusted by the checked charge boxes, spelled out through TextNumber and written below
' the lines. A reader open on con must be closed before the next command runs on con, so the
' nested per-size queries and the insert use the second connection con1.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The work of this method is the workbook it leaves open and visible, plus the optional
    ''' database insert. It reads the shared fields Inv_No, Pac_No, odrno_dat and buyer_code, and it
    ''' expects con to be open and con1 to be closed on entry.
    ''' </summary>
    Function qualty_design_prnt()
        Dim command As New MySqlCommand
        Dim command1 As New MySqlCommand
        Dim sql As String
        Dim nsize As Integer
        Dim size(), st(), citcomb() As String
        Dim totpcs, i, j, k As Integer
        Dim tot_mtr_net As Decimal = CDec(0)
        Dim temp_tot As Decimal
        Dim tot_area As Decimal
        Dim cntr As Integer

        Dim l As MySqlDataReader

        Dim m As MySqlDataReader
        Dim s As MySqlDataReader


        Dim cnt_q, cnt_d, cnt_t, cnt_supcode As List(Of String)
        Dim tpcs_temptot, tarea_temptot As List(Of String)


        Dim ap As MySqlDataReader
        Dim ar As MySqlDataReader
        Dim dr_detail As MySqlDataReader = Nothing
        Dim excelapp As New Excel.Application
        Dim excelbook As Excel.Workbook
        Dim excelsheet As Excel.Worksheet
        Dim excelrange As Excel.Range
        ' The template path is relative to the executable's folder. The workbook is made visible
        ' at once, so the user sees the cells fill in.
        excelbook = excelapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice.xls")
        excelsheet = excelbook.Worksheets("sheet1")
        excelapp.Visible = True

        excelsheet.Cells(3, 4) = Inv_No

        sql = "select * from packinggeneral where packingListNo=@packingListNo"

        command = New MySqlCommand(sql, con)
        command.Parameters.AddWithValue("@packingListNo", Pac_No)
        l = command.ExecuteReader

        Dim order_date As String = ""
        ' Only the first matching row is used. If no row matches, the first Try falls back to the
        ' defaults, and the read of column 5 below throws after the reader is closed.
        l.Read()
        ' If any of these columns cannot be read, the defaults are written and order_date stays
        ' empty. Column 5 is read after the Try, so the defaults do not cover it.
        Try
            excelsheet.Cells(24, 5) = l.GetString(6)
            excelsheet.Cells(25, 5) = l.GetString(7)
            order_date = l.GetString(4)
        Catch ex As Exception
            excelsheet.Cells(24, 5) = "FOB"
            excelsheet.Cells(25, 5) = "EURO"
        End Try

        Dim units As String = ""
        ' Finally closes the reader even when column 5 fails, which frees con for the next
        ' command, but the exception still leaves the method.
        Try
            units = l.GetString(5)
        Finally
            l.Close()
        End Try

        sql = "select * from packinginfo where packingListNo=@packingListNo"
        command = New MySqlCommand(sql, con)
        command.Parameters.AddWithValue("@packingListNo", Pac_No)
        m = command.ExecuteReader
        m.Read()


        Dim str As String = m.GetString(4)
        Dim tx As TextBox
        ' The multiline TextBox only splits stored text into lines through its Lines property, and
        ' each line goes one row lower: a three-line value fills rows 10, 11 and 12 of column 1.
        tx = New TextBox
        tx.Multiline = True
        tx.Text = str
        For i = 0 To tx.Lines.Length - 1
            excelsheet.Cells(10 + i, 1) = tx.Lines(i)
        Next

        tx.Text = m.GetString(2)
        For i = 0 To tx.Lines.Length - 1
            excelsheet.Cells(3 + i, 1) = tx.Lines(i)
        Next


        ' Joins column 5 with the order date read earlier, so the part after the dash is blank
        ' when that read failed.
        excelsheet.Cells(3, 6) = m.GetString(5) & " -  " & order_date

        excelsheet.Cells(5, 4) = odrno_dat


        tx.Text = m.GetString(3)
        For i = 0 To tx.Lines.Length - 1
            excelsheet.Cells(10 + i, 4) = tx.Lines(i)
        Next

        excelsheet.Cells(15, 6) = m.GetString(10)
        excelsheet.Cells(15, 4) = m.GetString(9)

        excelsheet.Cells(18, 1) = m.GetString(7)
        excelsheet.Cells(18, 3) = m.GetString(8)
        excelsheet.Cells(20, 1) = m.GetString(11)
        excelsheet.Cells(20, 3) = m.GetString(12)
        excelsheet.Cells(22, 1) = m.GetString(13)
        excelsheet.Cells(22, 3) = m.GetString(14)

        tx.Text = m.GetString(16)
        For i = 0 To tx.Lines.Length - 1
            excelsheet.Cells(24 + i, 1) = tx.Lines(i)
        Next

        tx.Text = m.GetString(17)
        For i = 0 To tx.Lines.Length - 1
            excelsheet.Cells(24 + i, 2) = tx.Lines(i)
        Next

        tx.Text = m.GetString(18)
        For i = 0 To tx.Lines.Length - 1
            excelsheet.Cells(24 + i, 3) = tx.Lines(i)
        Next

        'excell printing satrts

        m.Close()
        ReDim st(2000), size(2000)
        ReDim citcomb(2000)
        nsize = 0
        temp_tot = CDec(0)
        tot_area = CDec(0)
        cntr = 0
        k = 0
        j = 0
        ' Single-letter unit codes are expanded before being passed to calculateArea, and any
        ' other value is passed unchanged.
        If units = "M" Then
            units = "Meter"
        ElseIf units = "F" Then
            units = "Feet"
        End If
        Dim cur_area As Decimal = CDec(0)

        sql = "select distinct(quality) from packingdetail where packingListNo=@packingListNo"

        command = New MySqlCommand(sql, con)
        command.Parameters.AddWithValue("@packingListNo", Pac_No)
        s = command.ExecuteReader

        cnt_q = New List(Of String)
        cnt_d = New List(Of String)
        cnt_t = New List(Of String)
        cnt_supcode = New List(Of String)
        tpcs_temptot = New List(Of String)

        Do While s.Read
            cnt_q.Add(s.GetString(0))
        Loop
        s.Close()

        ' Builds two parallel lists, with cnt_t holding the quality and cnt_d the design at the
        ' same index, one entry per distinct pair. Qualities A and B, with designs X and Y under A
        ' and X under B, give A/X, A/Y and B/X. Every later loop walks these lists by index j.
        For j = 0 To cnt_q.Count - 1
            sql = "select distinct(design)from packingdetail where packinglistno=@packingListNo and quality=@quality"
            command = New MySqlCommand(sql, con)
            command.Parameters.AddWithValue("@packingListNo", Pac_No)
            command.Parameters.AddWithValue("@quality", cnt_q(j))
            ar = command.ExecuteReader
            Do While ar.Read
                cnt_t.Add(cnt_q(j))
                cnt_d.Add(ar.GetString(0))
            Loop
            ar.Close()
        Next
        Dim swrate As String
        tarea_temptot = New List(Of String) 'temporary area totals

        totpcs = 0
        tot_mtr_net = CDec(0)
        For j = 0 To cnt_t.Count - 1
            Dim temp_area As Decimal = CDec(0)
            Dim itotpcs As Int16 = 0
            Dim size_str As String = ""
            temp_area = CDec(0)
            itotpcs = 0
            sql = "select distinct(size) from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design"
            command = New MySqlCommand(sql, con)
            command.Parameters.AddWithValue("@packingListNo", Pac_No)
            command.Parameters.AddWithValue("@quality", cnt_t(j))
            command.Parameters.AddWithValue("@design", cnt_d(j))
            ' This reader stays open on con while the rows for each size are read, so those detail
            ' queries must run on con1.
            m = command.ExecuteReader
            Do While m.Read
                Try
                    ' con1 is opened and closed once per size. An error inside drops the rest of
                    ' that size's rows from the counts, but the loop goes on with the next size.
                    con1.Open()
                    sql = "select * from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design and size=@size"
                    command1 = New MySqlCommand(sql, con1)
                    command1.Parameters.AddWithValue("@packingListNo", Pac_No)
                    command1.Parameters.AddWithValue("@quality", cnt_t(j))
                    command1.Parameters.AddWithValue("@design", cnt_d(j))
                    command1.Parameters.AddWithValue("@size", m.GetString(0))
                    dr_detail = command1.ExecuteReader

                    ' Every detail row counts as one piece. Its size text in column 4 gives the
                    ' area, which calculateArea leaves in cAREA to be read straight after.
                    Do While dr_detail.Read
                        size_str = dr_detail.GetString(4)
                        itotpcs += 1

                        calculateArea(size_str, units)
                        temp_area += cAREA

                    Loop
                    dr_detail.Close()

                    con1.Close()
                Catch ex As Exception
                    If dr_detail IsNot Nothing Then dr_detail.Close()
                    con1.Close()
                End Try
            Loop
            m.Close()

            tpcs_temptot.Add(itotpcs)

            ' Pair j goes on sheet row 29 + j, so the third pair lands on row 31, and quality and
            ' design share column 1.
            excelsheet.Cells(29 + j, 1) = cnt_t(j) & " " & cnt_d(j)
            excelsheet.Cells(29 + j, 3) = itotpcs
            totpcs = totpcs + itotpcs

            calculateArea(size_str, units)
            excelsheet.Cells(29 + j, 4) = temp_area

            ' tot_mtr_net sums the areas of all pairs for the saved invoice record. tarea_temptot
            ' keeps each pair's area at index j for the rate loop below.
            tot_mtr_net = tot_mtr_net + temp_area
            tarea_temptot.Add(temp_area)

            temp_area = 0

        Next

        Dim itr As Decimal = CDec(0)
        For j = 0 To cnt_t.Count - 1
            ' If several rate rows match, the loop keeps the last one read. No match, or a read
            ' error, gives a rate of 0.
            sql = "select rate from buyerrate where quality=@quality and design=@design"
            command = New MySqlCommand(sql, con)
            command.Parameters.AddWithValue("@quality", cnt_t(j))
            command.Parameters.AddWithValue("@design", cnt_d(j))
            m = command.ExecuteReader
            Dim rt As Decimal = CDec(0)

            Try
                Do While m.Read()
                    rt = m.GetValue(0)
                Loop
            Catch e2 As Exception
                rt = 0
            End Try
            m.Close()

            excelsheet.Cells(29 + j, 5) = rt
            ' Column F holds a formula, so Excel computes each line amount, while itr repeats the
            ' same product in code: an area of 40 at rate 12.5 adds 500.
            excelsheet.Cells(29 + j, 6) = "=(D" & 29 + j & "*E" & 29 + j & ")"
            itr = itr + (rt * tarea_temptot(j))
        Next

        swrate = CStr(itr)

        ' Each checked box adds one charge line. TextBox1 (labelled by TextBox6) is subtracted,
        ' and TextBox2 (TextBox5) and TextBox3 (TextBox4) are added. Lines stack upward from row
        ' 45, so the last checked charge is on row 45. With boxes 1 and 3 checked, rows 44 and 45
        ' are used, and charges of 50 and 20 turn 1000 into 970. The texts are converted
        ' implicitly to Decimal, so a non-numeric entry throws.
        If CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False Then
            excelsheet.Cells(45, 5) = (TextBox6.Text)
            excelsheet.Cells(45, 6) = (TextBox1.Text)
            itr = itr - TextBox1.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False Then
            excelsheet.Cells(45, 5) = (TextBox5.Text)
            excelsheet.Cells(45, 6) = (TextBox2.Text)
            itr = itr + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True Then
            excelsheet.Cells(45, 5) = (TextBox4.Text)
            excelsheet.Cells(45, 6) = (TextBox3.Text)
            itr = itr + TextBox3.Text

        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False Then
            excelsheet.Cells(44, 5) = (TextBox6.Text)
            excelsheet.Cells(44, 6) = (TextBox1.Text)
            itr = itr - TextBox1.Text
            excelsheet.Cells(45, 5) = (TextBox5.Text)
            excelsheet.Cells(45, 6) = (TextBox2.Text)
            itr = itr + TextBox2.Text


        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            excelsheet.Cells(44, 5) = (TextBox5.Text)
            excelsheet.Cells(44, 6) = (TextBox2.Text)
            itr = itr + TextBox2.Text
            excelsheet.Cells(45, 5) = (TextBox4.Text)
            excelsheet.Cells(45, 6) = (TextBox3.Text)
            itr = itr + TextBox3.Text

        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True Then
            excelsheet.Cells(44, 5) = (TextBox6.Text)
            excelsheet.Cells(44, 6) = (TextBox1.Text)
            itr = itr - TextBox1.Text
            excelsheet.Cells(45, 5) = (TextBox4.Text)
            excelsheet.Cells(45, 6) = (TextBox3.Text)
            itr = itr + TextBox3.Text

        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            excelsheet.Cells(43, 5) = (TextBox6.Text)
            excelsheet.Cells(43, 6) = (TextBox1.Text)
            itr = itr - TextBox1.Text
            excelsheet.Cells(44, 5) = (TextBox5.Text)
            excelsheet.Cells(44, 6) = (TextBox2.Text)
            itr = itr + TextBox2.Text
            excelsheet.Cells(45, 5) = (TextBox4.Text)
            excelsheet.Cells(45, 6) = (TextBox3.Text)
            itr = itr + TextBox3.Text

        End If

        ' Adds the note on row 49 only when CheckBox4 is checked; otherwise that cell keeps its
        ' template content.
        If CheckBox4.Checked = True Then
            excelsheet.Cells(49, 1) = "Against Form H"
        End If
        ' con1 is opened for the insert while con serves the lookup readers. Any failure here
        ' closes con1 and shows the message instead of leaving the method.
        Try
            con1.Open()
            If CheckBox5.Checked = True Then
                Dim countbale As Integer = 0
                Dim flag As Boolean = False
                Try
                    ' An existing invoice row with this number stops a second insert, so printing
                    ' the same invoice again does not duplicate the record.
                    sql = "select distinct(area) from invoice where invoiceno=@invoiceNo "
                    command = New MySqlCommand(sql, con)
                    command.Parameters.AddWithValue("@invoiceNo", Inv_No)
                    m = command.ExecuteReader
                    Do While m.Read
                        flag = True
                        Exit Do
                    Loop
                    m.Close()
                Catch e1 As Exception
                    m.Close()
                End Try
                If flag = False Then
                    Try
                        ' The bale count is the number of distinct bale numbers in the packing
                        ' list, and it stays 0 if that query fails.
                        sql = "select distinct(baleno) from packingdetail where packinglistno=@packingListNo "
                        command = New MySqlCommand(sql, con)
                        command.Parameters.AddWithValue("@packingListNo", Pac_No)
                        m = command.ExecuteReader
                        Do While m.Read
                            countbale += 1
                        Loop
                        m.Close()

                    Catch e1 As Exception
                        m.Close()
                    End Try

                    ' Values are bound in the table's column order, with a literal dash in the
                    ' thirteenth place. The amount already includes the charge adjustments, totals
                    ' go in as strings, and the text from packinginfo column 4 fills the last
                    ' column.
                    sql = "insert into invoice values(@invoiceNo,@totalPieces,@bales,@area,@amount,@buyerCode,@orderNoDate,@grossWt,@netWt,@value2,@value3,@value1,'-',@content) "

                    command1 = New MySqlCommand(sql, con1)
                    command1.Parameters.AddWithValue("@invoiceNo", Inv_No)
                    command1.Parameters.AddWithValue("@totalPieces", CStr(totpcs))
                    command1.Parameters.AddWithValue("@bales", CStr(countbale))
                    command1.Parameters.AddWithValue("@area", CStr(tot_mtr_net))
                    command1.Parameters.AddWithValue("@amount", CStr(itr))
                    command1.Parameters.AddWithValue("@buyerCode", buyer_code)
                    command1.Parameters.AddWithValue("@orderNoDate", odrno_dat)
                    command1.Parameters.AddWithValue("@grossWt", TextBox7.Text)
                    command1.Parameters.AddWithValue("@netWt", TextBox8.Text)
                    command1.Parameters.AddWithValue("@value2", TextBox2.Text)
                    command1.Parameters.AddWithValue("@value3", TextBox3.Text)
                    command1.Parameters.AddWithValue("@value1", TextBox1.Text)
                    command1.Parameters.AddWithValue("@content", str)
                    command1.ExecuteNonQuery()

                End If
            End If
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MsgBox("The invoice record could not be saved: " & ex.Message)
        End Try

        Dim p As String
        p = CStr(itr)
        Dim rup As String = ""

        ' The adjusted total is converted to text, passed through TextNumber, and the returned
        ' text is written on row 48.
        rup = TextNumber(p)

        excelsheet.Cells(48, 1) = rup

        excelsheet.Cells(53, 1) = "Gross Wt. " & TextBox7.Text & " Kgs."
        excelsheet.Cells(54, 1) = "Net Wt. " & TextBox8.Text & " Kgs."
        Try
            ' The file name carries the day's date. If that save throws, a second name that adds
            ' the packing list number is tried, and a further failure is ignored, which leaves the
            ' workbook unsaved but open.
            excelbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(Date.Now, "d_M_yyyy"))
        Catch e1 As Exception
            Try
                excelbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch e2 As Exception
            End Try
        End Try
        excelapp.Visible = True

        ' The COM references are handed to releaseObject, while Excel itself stays open and
        ' visible for the user.
        releaseObject(excelapp)
        releaseObject(excelbook)
        releaseObject(excelsheet)

    End Function
End Class
