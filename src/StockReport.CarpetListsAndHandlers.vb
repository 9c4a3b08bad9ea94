' Builds stock reports in Excel from in-stock rows of the finishedstock table, and handles several
' controls on the stock report form. Both report functions fill the same template sheet from row 7
' onward. For each row they compute an area through the shared TORVAVIK.components.cAREA field,
' then add a two-line total block and save a copy under XL_Report. The other handlers switch the
' lists and buttons on or off, fill ComboBox2 with stock numbers, or send a print request to the
' matching routine.
Imports MySql.Data.MySqlClient
Imports excel_App = Microsoft.Office.Interop.Excel

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three buttons, with Button24 and the two list boxes, are switched on or off together
    ''' by the RadioButton9 and RadioButton11 handlers.
    ''' </summary>
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button

    Function prnt_osno()
        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim r As Integer = 0
        Dim str As String
        Dim rng As excel_App.Range


        ' The report needs at least one entry in ListBox7 unless RadioButton14 is checked. In that
        ' case an empty list still opens the sheet, but no rows are written and both totals are 0.
        If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
            Exit Function
        End If
        j = 0
        i = 0
        r = 0
        Dim select_opby_str

        Dim lst_os As New List(Of String)
        lst_os.Clear()
        Dim lst As New List(Of Integer)


        ' Each ListBox7 entry is kept only if the database holds it with instock=1. An entry
        ' listed twice is added twice, so its rows are written twice.
        For r = 0 To ListBox7.Items.Count - 1
            select_opby_str = "select distinct(osno) from finishedstock where instock=1 and osno= @osno"
            Dim comm4 As New MySqlCommand(select_opby_str, con)
            comm4.Parameters.AddWithValue("@osno", ListBox7.Items(r))
            Dim dr4 As MySqlDataReader
            dr4 = comm4.ExecuteReader

            Do While dr4.Read
                lst_os.Add(dr4.GetString(0))
            Loop
            dr4.Close()

        Next r

        j = 0

        Dim ab As String = "A5"

        Dim excel As New excel_App.Application
        ' The template is opened from the startup folder and shown before it is filled. The user
        ' sees the rows appear, and the workbook stays open after the save.
        Dim workbook As excel_App.Workbook = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        Dim Worksheet As excel_App.Worksheet
        Worksheet = workbook.Worksheets("sheet1")
        excel.Visible = True


        Worksheet.Cells(2, 6) = TORVAVIK.components.CompanyNam
        Worksheet.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        Dim row As Int16 = 4
        j = 0
        ' Data rows start at row 7. The template is expected to supply rows 1 to 6, with the
        ' company name in row 2 and the print date in row 3.
        Dim cou As Int16 = 7
        Dim pcs As Integer = 0
        Dim num As Integer = 0
        Dim qty As Decimal = 0.0

        Dim u As String = ""
        For j = 0 To lst_os.Count - 1
            Dim select_str = "select * from finishedstock where osno=@osno and instock=1"
            Dim comm2 As New MySqlCommand(select_str, con)
            comm2.Parameters.AddWithValue("@osno", lst_os(j))

            Dim dr2 As MySqlDataReader
            dr2 = comm2.ExecuteReader
            Try
            Do While dr2.Read
                u = ""
                ' Column 8 holds a unit code. M, F and Y choose the unit passed to calculateArea
                ' for the size text in column 4. Any other code, including an empty one, gives an
                ' area of 0.
                u = dr2.GetString(8)
                u = Trim(u)

                ''''''''''''' Qty
                If u = "M" Then
                    TORVAVIK.components.calculateArea(dr2.GetString(4), "Meter")
                ElseIf u = "F" Then
                    TORVAVIK.components.calculateArea(dr2.GetString(4), "Feet")
                ElseIf u = "Y" Then
                    TORVAVIK.components.calculateArea(dr2.GetString(4), "Yard")
                Else
                    TORVAVIK.components.cAREA = 0
                End If
                Worksheet.Cells(cou, 1) = dr2.GetString(1) ' broker
                Worksheet.Cells(cou, 2) = " " & dr2.GetString(2) ' orderno
                Worksheet.Cells(cou, 3) = dr2.GetString(3) ' design code
                Worksheet.Cells(cou, 4) = dr2.GetString(5) ' pcs
                Worksheet.Cells(cou, 5) = dr2.GetString(4) 'size
                ' The area is read from the shared cAREA field after the call, so both this cell
                ' and the running total depend on calculateArea having set it.
                Worksheet.Cells(cou, 6) = TORVAVIK.components.cAREA '  area
                Worksheet.Cells(cou, 7) = dr2.GetString(0)


                num = num + 1
                qty = qty + TORVAVIK.components.cAREA

                cou = cou + 1
            Loop
            Finally
            dr2.Close()
            End Try

        Next j
        ' The extra step leaves one blank row before the totals. With three records, rows 7 to 9
        ' are filled and cou reaches 10, so Tot.Pcs goes in row 11 and Tot.Area in row 12.
        cou = cou + 1
        Worksheet.Cells(cou, 3) = "Tot.Pcs."
        Worksheet.Cells(cou + 1, 3) = "Tot.Area"
        ' Tot.Pcs is the number of records written, not the sum of the pcs column.
        Worksheet.Cells(cou, 4) = num
        Worksheet.Cells(cou + 1, 4) = qty

        Try
            ' The file name carries only the day, month and two-digit year, so every report saved
            ' on the same day uses the same name. If that save throws, the fixed name
            ' Chart_stk_ReportA is used instead.
            workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(DateTime.Now, "d_M_yy"))
        Catch ex As Exception
            workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
        End Try
        ' Failures while releasing the Excel objects are ignored, so the report counts as finished
        ' once it is saved.
        Try
            releaseObject(excel)
            releaseObject(workbook)
            releaseObject(Worksheet)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' This does the same as prnt_osno but reads every in-stock row in one query instead of
    ''' filtering by ListBox7. It still stops when ListBox7 is empty and RadioButton14 is not
    ''' checked.
    ''' </summary>
    Function prnt_crptnowisall()
        Dim num As Integer
        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim r As Integer = 0
        Dim str As String
        Dim rng As excel_App.Range
        If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
            Exit Function
        End If
        j = 0
        i = 0
        r = 0
        j = 0


        Dim ab As String = "A5"


        Dim excel As New excel_App.Application
        Dim workbook As excel_App.Workbook = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        Dim Worksheet As excel_App.Worksheet
        Worksheet = workbook.Worksheets("sheet1")
        excel.Visible = True


        Worksheet.Cells(2, 6) = TORVAVIK.components.CompanyNam
        Worksheet.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        Dim row As Int16 = 4
        j = 0
        Dim cou As Int16 = 7
        Dim pcs As Integer = 0
        num = 0
        Dim qty As Decimal = 0.0

        Dim u As String = ""

        ' Rows come out in whatever order the database returns them, because the query has no
        ' ORDER BY.
        Dim select_str = "select * from finishedstock where instock=1"
        Dim comm2 As New MySqlCommand(select_str, con)

        Dim dr2 As MySqlDataReader
        dr2 = comm2.ExecuteReader
        Try
        Do While dr2.Read
            u = ""
            u = dr2.GetString(8)
            u = Trim(u)

            ''''''''''''' Qty
            If u = "M" Then
                TORVAVIK.components.calculateArea(dr2.GetString(4), "Meter")
            ElseIf u = "F" Then
                TORVAVIK.components.calculateArea(dr2.GetString(4), "Feet")
            ElseIf u = "Y" Then
                TORVAVIK.components.calculateArea(dr2.GetString(4), "Yard")
            Else
                TORVAVIK.components.cAREA = 0
            End If
            Worksheet.Cells(cou, 1) = dr2.GetString(1) ' broker
            Worksheet.Cells(cou, 2) = " " & dr2.GetString(2) ' orderno
            Worksheet.Cells(cou, 3) = dr2.GetString(3) ' design code
            Worksheet.Cells(cou, 4) = dr2.GetString(5) ' pcs
            Worksheet.Cells(cou, 5) = dr2.GetString(4) 'size
            Worksheet.Cells(cou, 6) = TORVAVIK.components.cAREA '  area
            Worksheet.Cells(cou, 7) = dr2.GetString(0)


            num = num + 1
            qty = qty + TORVAVIK.components.cAREA

            cou = cou + 1
        Loop
        Finally
        dr2.Close()
        End Try


        cou = cou + 1
        Worksheet.Cells(cou, 3) = "Tot.Pcs."
        Worksheet.Cells(cou + 1, 3) = "Tot.Area"
        Worksheet.Cells(cou, 4) = num
        Worksheet.Cells(cou + 1, 4) = qty

        Try
            workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(DateTime.Now, "d_M_yy"))
        Catch ex As Exception
            workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
        End Try
        Try
            releaseObject(excel)
            releaseObject(workbook)
            releaseObject(Worksheet)
        Catch ex As Exception

        End Try
    End Function
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        printColor()
    End Sub

    ''' <summary>
    ''' This handler does not test Checked, so it runs both when RadioButton11 is checked and when
    ''' it is unchecked. Each time it disables the lists and buttons and reloads the colours.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        ListBox6.Enabled = False
        ListBox5.Enabled = False
        Button24.Enabled = False
        Button23.Enabled = False
        Button22.Enabled = False
        Button21.Enabled = False
        loadColor()
    End Sub

    ''' <summary>
    ''' This is the mirror of the RadioButton11 handler. It enables the same six controls and
    ''' reloads the colours on every change of RadioButton9.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        ListBox6.Enabled = True
        ListBox5.Enabled = True
        Button24.Enabled = True
        Button23.Enabled = True
        Button22.Enabled = True
        Button21.Enabled = True
        loadColor()
    End Sub

    Private Sub pnlprintstockbysize_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlprintstockbysize.Paint

    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each call opens a new StockDetail window, so repeated clicks give several windows.
        Dim sd As New StockDetail
        sd.Show()
        sd.Focus()
    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub

    Private Sub pnlprintbyquality_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged

    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton13_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        ' ComboBox2 is refilled only when the option becomes checked. When it is unchecked, the
        ' combo box is hidden but keeps its old items.
        If RadioButton13.Checked = True Then
            Dim dr As MySqlDataReader = Nothing
            Dim comm As MySqlCommand
            Dim str As String
            ComboBox2.Items.Clear()

            ComboBox2.Items.Clear()
            ComboBox2.AutoCompleteCustomSource.Clear()
            ' The same query result fills both the drop-down items and the autocomplete list, so
            ' typed suggestions match the listed stock numbers. Any query error leaves both lists
            ' empty without a message.
            Try
                str = "select distinct(osno) from finishedstock where instock=1 order by osno"
                comm = New MySqlCommand(str, con)
                dr = comm.ExecuteReader
                Do While dr.Read
                    ComboBox2.Items.Add(dr.GetValue(0))
                    ComboBox2.AutoCompleteCustomSource.Add(dr.GetString(0))
                Loop
                dr.Close()
            Catch ex As Exception
            Finally
                If dr IsNot Nothing Then dr.Close()
            End Try
            ' GroupBox1 is shown in both branches. Only the visibility of ComboBox2 depends on the
            ' option.
            GroupBox1.Visible = True
            ComboBox2.Visible = True
        Else
            GroupBox1.Visible = True
            ComboBox2.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' RadioButton22 chooses the raw-and-finished report. Any other selection prints the chart
        ' report.
        If RadioButton22.Checked = True Then
            printraw_finished()
            Exit Sub
        End If

        printchart()
        Exit Sub
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Hides all six print panels at once, so none of the print options is left on screen.
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False

    End Sub
End Class
