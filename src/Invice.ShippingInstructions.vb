' Three routines each fill a copy of an Excel shipping-instruction template from the database and
' leave it open for the user. Each opens its template from Common Files\ReportToExcel and reads
' the packinginfo row for the form's Pac_No and buyer_code. It writes columns of that row, plus
' values from other tables, into fixed cells of "sheet1". Multi-line text is split by assigning it
' to a hidden multiline TextBox, and each entry of its Lines array goes to the next row down in
' one column. The workbook is then saved into Common Files\XL_report, Excel is made visible, and
' the routine's COM references are released.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the "shipng inst.xls" template. Only the first matching packinginfo row is used,
    ''' because the loop ends with Exit While. The buyer's name and address come from a second query
    ''' on con1.
    ''' </summary>
    Public Function prnt_shipng()
        Dim cmd0 As New MySqlCommand
        Dim cmd5 As New MySqlCommand
        Dim Bk_Instr As String
        Dim r1 As Integer
        Dim dr0, dr5 As MySqlDataReader
        Dim xlRange As Excel.Range
        Dim sql_txt, sql_txt2 As String
        Dim tx As New TextBox
        tx.Multiline = True
        ' A new Excel process starts on every call. It is quit here only on failure; otherwise it
        ' stays running for the user.
        Dim ExcelObj As Excel.Application = New Excel.ApplicationClass
        Dim excelworkbook As Excel.Workbook = ExcelObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipng inst.xls")
        Dim excelworksheet As Excel.Worksheet = CType(excelworkbook.Worksheets("sheet1"), Excel.Worksheet)

        ' Columns are read by ordinal position from select *, so GetString(4), GetString(18) and
        ' the rest depend on the table's column order. Reordering the table moves data into the
        ' wrong cells.
        sql_txt = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        cmd0 = New MySqlCommand(sql_txt, con)
        cmd0.Parameters.AddWithValue("@PackingListNo", Pac_No)
        cmd0.Parameters.AddWithValue("@BuyerCode", buyer_code)
        dr0 = cmd0.ExecuteReader
        Try
        While dr0.Read
            'Invoice Date
            Bk_Instr = dr0.GetString(4)
            ' Cells takes the row first, then the column, and column 1 is A, so three-line text
            ' lands in A36, A37 and A38.
            tx.Text = Bk_Instr
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(36 + r1, 1) = tx.Lines(r1)
            Next
            'Invoice  No
            tx.Text = dr0.GetString(2)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
            Next
            ' The buyer query runs on con1 rather than con because dr0 is still open on con, and
            ' MySQL Connector allows only one open reader per connection. con1 is opened and
            ' closed on each pass. Any failure is swallowed, so the sheet is still produced
            ' without buyer details.
            Try
                'Buyer's Details Write
                con1.Open()
                sql_txt2 = "select * from buyer where bcode=@bcode"
                cmd5 = New MySqlCommand(sql_txt2, con1)
                cmd5.Parameters.AddWithValue("@bcode", buyer_code)
                dr5 = cmd5.ExecuteReader
                While dr5.Read
                    'Buyer
                    excelworksheet.Cells(12, 1) = dr5.GetString(3)
                    'Buyer  Address
                    tx.Text = dr5.GetString(4)
                    For r1 = 0 To tx.Lines.Length - 1 Step 1
                        excelworksheet.Cells(4 + r1, 6) = tx.Lines(r1)
                    Next
                    ' Only the first buyer row is written: the name goes to A12 and the address
                    ' lines go to F4 downward.
                    Exit While
                End While
                dr5.Close()
                con1.Close()
            Catch ex As Exception
                con1.Close()
                If dr5 IsNot Nothing Then dr5.Close()
            End Try
            'ProductInfo
            tx.Text = dr0.GetString(18)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                ' Product text with more than three lines reaches row 24, and its fourth line in
                ' A24 is then overwritten by Inv_No just below.
                excelworksheet.Cells(21 + r1, 1) = tx.Lines(r1)
            Next
            'Invoice Number
            excelworksheet.Cells(24, 1) = Inv_No
            'Invoice Amount
            tx.Text = dr0.GetString(16)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(24 + r1, 9) = tx.Lines(r1)
            Next
            'Desired Shipping Date
            tx.Text = dr0.GetString(15)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(28 + r1, 1) = tx.Lines(r1)
            Next
            'Desired carrier
            tx.Text = dr0.GetString(14)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(32 + r1, 1) = tx.Lines(r1)
            Next
            'carrier
            tx.Text = dr0.GetString(14)
            ' Column 14 is written twice, once to A32 downward and once to D32 downward.
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(32 + r1, 4) = tx.Lines(r1)
            Next
            'packing instruction
            tx.Text = dr0.GetString(6)
            ' The packing instruction in F36 downward sits beside the column-4 text already
            ' written in A36 downward.
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(36 + r1, 6) = tx.Lines(r1)
            Next
            Exit While
        End While
        Catch ex As Exception
            ' On any failure while reading or writing cells, the workbook is closed unsaved, Excel
            ' is quit and its references are released before the exception is rethrown. dr0 is
            ' still closed by the Finally.
            excelworkbook.Close(False)
            ExcelObj.Quit()
            releaseObject(excelworksheet)
            releaseObject(excelworkbook)
            releaseObject(ExcelObj)
            Throw
        Finally
            dr0.Close()
        End Try

        Try
            ' The pattern "d_M_yyyy H_m" uses no leading zeros and minute resolution, so a time of
            ' 9:05 becomes "9_5". If this SaveAs throws, the workbook is saved under the fixed
            ' "_B" name below, which every fallback save of this routine shares.
            excelworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstr_" & Format(Date.Now, "d_M_yyyy H_m"), CreateBackup:=False, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            excelworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinst_B", CreateBackup:=False, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        End Try

        ' Excel is left running and visible with the saved workbook. Only the .NET references are
        ' released through releaseObject, so the user closes Excel.
        ExcelObj.Application.Visible = True
        releaseObject(ExcelObj)
        releaseObject(excelworkbook)
        releaseObject(excelworksheet)

    End Function
    ''
    ''
    Public Function shipping()
        ' Fills "shipping_inst_print.xls" from four queries on con: packing date, packinginfo,
        ' buyer city, then invoice. They run one after another, so only one reader is open on con
        ' at a time.
        Dim cmd0 As New MySqlCommand
        Dim cmd5 As New MySqlCommand
        Dim Bk_Instr As String
        Dim r1 As Integer
        Dim dr0, dr5 As MySqlDataReader
        Dim xlRange As Excel.Range
        Dim inv_txt, sql_txt, sql_txt2 As String
        Dim tx As New TextBox
        tx.Multiline = True

        Dim packingdate As String
        Try
            ' This query runs before Excel is started. If it fails or finds no row, packingdate
            ' stays Nothing when it is written to A27.
            sql_txt2 = "select distinct(PackingDate) from packinggeneral where invoiceno=@invoiceno"
            cmd5 = New MySqlCommand(sql_txt2, con)
            cmd5.Parameters.AddWithValue("@invoiceno", Inv_No)
            dr5 = cmd5.ExecuteReader
            While dr5.Read
                packingdate = dr5.GetString(0)
                Exit While
            End While
            dr5.Close()
        Catch ex As Exception
            If dr5 IsNot Nothing Then dr5.Close()
        End Try

        Dim ExcelObj As Excel.Application = New Excel.ApplicationClass
        Dim excelworkbook As Excel.Workbook = ExcelObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipping_inst_print.xls")
        Dim excelworksheet As Excel.Worksheet = CType(excelworkbook.Worksheets("sheet1"), Excel.Worksheet)

        sql_txt = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        cmd0 = New MySqlCommand(sql_txt, con)
        cmd0.Parameters.AddWithValue("@PackingListNo", Pac_No)
        cmd0.Parameters.AddWithValue("@BuyerCode", buyer_code)
        dr0 = cmd0.ExecuteReader
        Try
        While dr0.Read
            Bk_Instr = dr0.GetString(4)
            'Invoice Date
            inv_txt = dr0.GetString(2)
            tx.Text = inv_txt
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(9 + r1, 6) = tx.Lines(r1)
            Next
            inv_txt = dr0.GetString(5)
            tx.Text = inv_txt
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(10 + r1, 1) = tx.Lines(r1)
            Next
            tx.Text = dr0.GetString(3)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(12 + r1, 6) = tx.Lines(r1)
            Next

            tx.Text = dr0.GetString(18)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(23 + r1, 1) = tx.Lines(r1)
            Next

            'Invoice Number
            excelworksheet.Cells(26, 1) = Inv_No

            ' Rows from 26 hold several values side by side: Inv_No in A26, the invoice value in
            ' C26 (written later), column 15 in F26 downward, column 11 in H26 downward, and the
            ' packing date in A27.
            tx.Text = dr0.GetString(15)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(26 + r1, 6) = tx.Lines(r1)
            Next
            tx.Text = dr0.GetString(11)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(26 + r1, 8) = tx.Lines(r1)
            Next
            'packingdate
            excelworksheet.Cells(27, 1) = packingdate
            tx.Text = dr0.GetString(16)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(30 + r1, 6) = tx.Lines(r1)
            Next
            ' Columns 14 and 10 and the form's odrno_dat fill row 33 in columns A, C and H.
            excelworksheet.Cells(33, 1) = dr0.GetString(14)
            excelworksheet.Cells(33, 3) = dr0.GetString(10)
            excelworksheet.Cells(33, 8) = odrno_dat
            ' Column 4 goes to F44 downward and the remarks in column 6 go to A44 downward, in
            ' parallel.
            tx.Text = dr0.GetString(4)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(44 + r1, 6) = tx.Lines(r1)
            Next

            'pi remarks
            tx.Text = dr0.GetString(6)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(44 + r1, 1) = tx.Lines(r1)
            Next
            Exit While
        End While
        Catch ex As Exception
            excelworkbook.Close(False)
            ExcelObj.Quit()
            releaseObject(excelworksheet)
            releaseObject(excelworkbook)
            releaseObject(ExcelObj)
            Throw
        Finally
            dr0.Close()
        End Try
        Try

            'Buyer's Details Write
            sql_txt2 = "select distinct(city) from buyer where bcode=@bcode"
            ' This runs only after dr0 is closed, so con can be reused. The first city found is
            ' written to A18, and errors are ignored.
            cmd5 = New MySqlCommand(sql_txt2, con)
            cmd5.Parameters.AddWithValue("@bcode", buyer_code)
            dr5 = cmd5.ExecuteReader
            While dr5.Read
                'Buyer  Add3
                excelworksheet.Cells(18, 1) = dr5.GetString(0)
                Exit While
            End While
            dr5.Close()
        Catch ex As Exception
            dr5.Close()
        End Try

        ' invo_val starts at 0, so C26 shows 0 when no invoice row matches. If CDec fails on
        ' column 4, the exception is caught before any invoice cell is written, and C26 keeps the
        ' template's content.
        Dim invo_val As Decimal = 0.0
        Try
            sql_txt2 = "select * from invoice where invoiceno=@invoiceno"
            cmd5 = New MySqlCommand(sql_txt2, con)
            cmd5.Parameters.AddWithValue("@invoiceno", Inv_No)
            dr5 = cmd5.ExecuteReader
            While dr5.Read
                invo_val = CDec(dr5.GetString(4))
                'Buyer's PO No. 
                excelworksheet.Cells(30, 1) = dr5.GetString(2)
                'Buyers Order no 
                excelworksheet.Cells(30, 3) = dr5.GetString(1)
                'party currency
                excelworksheet.Cells(30, 4) = dr5.GetString(3)
                ' Invoice columns 7 and 8 go to A36 and C36.
                excelworksheet.Cells(36, 1) = dr5.GetString(7)
                excelworksheet.Cells(36, 3) = dr5.GetString(8)
                Exit While
            End While
            dr5.Close()
            excelworksheet.Cells(26, 3) = invo_val
        Catch ex As Exception
            dr5.Close()
        End Try

        Try
            ' This uses the same timestamped naming and fixed fallback name as prnt_shipng, with
            ' the "shpinstrprint_" prefix.
            excelworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstrprint_" & Format(Date.Now, "d_M_yyyy H_m"), CreateBackup:=False, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            excelworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstprint_B", CreateBackup:=False, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        End Try

        ExcelObj.Application.Visible = True
        releaseObject(ExcelObj)
        releaseObject(excelworkbook)
        releaseObject(excelworksheet)

    End Function

    ''
    ''
    Public Function prnt_shipng2()
        ' Fills "shipng inst2.xls": column 4 goes to A9 downward, Inv_No to F3, and column 16 to
        ' A14 downward. Unlike the other two routines, this loop has no Exit While. With several
        ' matching rows, each row writes the same cells and the last row's values remain.
        Dim cmd0 As New MySqlCommand
        Dim cmd5 As New MySqlCommand
        Dim Bk_Instr As String
        Dim r1 As Integer
        Dim dr0, dr5 As MySqlDataReader
        Dim xlRange As Excel.Range
        Dim sql_txt, sql_txt2 As String
        Dim tx As New TextBox
        tx.Multiline = True
        Dim ExcelObj As Excel.Application = New Excel.ApplicationClass
        Dim excelworkbook As Excel.Workbook = ExcelObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipng inst2.xls")
        Dim excelworksheet As Excel.Worksheet = CType(excelworkbook.Worksheets("sheet1"), Excel.Worksheet)

        sql_txt = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        cmd0 = New MySqlCommand(sql_txt, con)
        cmd0.Parameters.AddWithValue("@PackingListNo", Pac_No)
        cmd0.Parameters.AddWithValue("@BuyerCode", buyer_code)
        dr0 = cmd0.ExecuteReader
        Try
        While dr0.Read
            'Invoice Date
            Bk_Instr = dr0.GetString(4)
            tx.Text = Bk_Instr
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(9 + r1, 1) = tx.Lines(r1)
            Next
            'Invoice  No
            tx.Text = dr0.GetString(2)
            For r1 = 0 To tx.Lines.Length - 1 Step 1

            Next
            tx.Text = dr0.GetString(18)
            For r1 = 0 To tx.Lines.Length - 1 Step 1

            Next
            'Invoice Number
            excelworksheet.Cells(3, 6) = Inv_No

            ' Column-4 text with more than five lines reaches row 14, because rows 9 to 13 hold
            ' five lines. Its sixth line is then overwritten by this text.
            tx.Text = dr0.GetString(16)
            For r1 = 0 To tx.Lines.Length - 1 Step 1
                excelworksheet.Cells(14 + r1, 1) = tx.Lines(r1)
            Next

        End While
        Catch ex As Exception
            ' Failure handling matches prnt_shipng: the workbook is closed unsaved, Excel is quit
            ' and the references are released before rethrowing.
            excelworkbook.Close(False)
            ExcelObj.Quit()
            releaseObject(excelworksheet)
            releaseObject(excelworkbook)
            releaseObject(ExcelObj)
            Throw
        Finally
            dr0.Close()
        End Try

        Try
            ' The workbook is saved as "shpinstr2_" plus the time, or as "shpinst2_B" if that save
            ' throws.
            excelworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstr2_" & Format(Date.Now, "d_M_yyyy H_m"), CreateBackup:=False, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            excelworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinst2_B", CreateBackup:=False, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        End Try

        ExcelObj.Application.Visible = True
        releaseObject(ExcelObj)
        releaseObject(excelworkbook)
        releaseObject(excelworksheet)

    End Function

End Class
