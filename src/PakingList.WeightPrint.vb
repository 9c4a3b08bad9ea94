' Fills an Excel packing-weight template with one row per bale of the current packing list, then
' adds a totals row. It writes the header from the form's fields and reads the distinct bale
' numbers on the connection con. For each bale, it sums the gross and net weights through a second
' connection, con1. The workbook is saved under a dated name and left open in a visible Excel.
Imports MySql.Data.MySqlClient

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function print_weight()
        Dim repot As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim wrkbk As Microsoft.Office.Interop.Excel.Workbook
        Dim wrt2 As Microsoft.Office.Interop.Excel.Worksheet
        Dim i As Integer
        Dim sta1 As String
        Dim sn As Integer
        Dim f As Decimal = 0
        Dim il As Decimal = 0
        Dim tnetw As Decimal
        Dim totnetw As Decimal
        Dim reader As MySqlDataReader
        Dim re As MySqlDataReader
        Dim co As MySqlCommand
        Dim cmd As MySqlCommand
        ' The template is looked up relative to the program's startup folder, so it must ship
        ' beside the executable.
        wrkbk = repot.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\packing_weight_print.xls")
        wrt2 = wrkbk.Worksheets("sheet1")
        f = 0
        il = 0
        tnetw = 0
        totnetw = 0
        ' Bale rows start at row 11, just below the template's header area.
        sn = 11
        i = 1
        wrt2.Cells(3, 2) = txtExporter.Text
        wrt2.Cells(3, 5) = txtpakno.Text
        wrt2.Cells(3, 7) = "DT : " & dtpPackingDate.Text
        wrt2.Cells(5, 5) = "P.O.NO."
        wrt2.Cells(5, 6) = cmbOrderSheetNo.Text & "  DT : " & dtpOrderDate.Text
        sta1 = "select distinct(baleno) from packingdetail where PackingListNo=@packingno order by baleno"
        cmd = New MySqlCommand(sta1, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        ' This reader keeps con busy for the whole loop, which is why each bale's weights are
        ' queried through con1.
        reader = cmd.ExecuteReader
        While reader.Read
            f = 0
            il = 0
            Try
                ' con1 is opened and closed once per bale.
                con1.Open()
                sta1 = "select  grosswt,NetWt from packingdetail where baleno=@baleno and PackingListNo=@packingno"
                co = New MySqlCommand(sta1, con1)
                co.Parameters.AddWithValue("@baleno", reader.GetString(0))
                co.Parameters.AddWithValue("@packingno", packingno)
                re = co.ExecuteReader
                While re.Read
                    ' The weight columns are read as strings and added to Decimal through implicit
                    ' conversion.
                    f = f + re.GetString(0)
                    il = il + re.GetString(1)
                End While
                re.Close()
                con1.Close()
            Catch ex As Exception
                If re IsNot Nothing Then re.Close()
                con1.Close()
                reader.Close()
                wrkbk.Close(False)
                repot.Quit()
                releaseObject(wrt2)
                releaseObject(wrkbk)
                releaseObject(repot)
                MsgBox(ex.Message)
                Exit Function
            End Try
            wrt2.Cells(sn, 1) = i
            wrt2.Cells(sn, 2) = reader.GetString(0)
            wrt2.Cells(sn, 3) = f
            wrt2.Cells(sn, 4) = il
            ' totnetw accumulates gross weight and tnetw accumulates net weight.
            totnetw = totnetw + f
            tnetw = tnetw + il
            sn = sn + 1
            i = i + 1
        End While
        reader.Close()
        ' With 3 bales, rows 11 to 13 are used and sn ends at 14, so the totals go on row 17.
        sn = sn + 3
        wrt2.Cells(sn, 3) = totnetw
        wrt2.Cells(sn, 4) = tnetw
        Try
            ' Save errors are ignored, and the file name ends in today's day_month_year.
            wrkbk.SaveAs(Application.StartupPath & "\Common Files\XL_report\packing_wt_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception

        End Try
        repot.Application.Visible = True
        releaseObject(repot)
        releaseObject(wrkbk)
        releaseObject(wrt2)
    End Function
End Class
