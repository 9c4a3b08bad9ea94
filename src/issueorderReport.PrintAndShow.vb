' Exports the issue-order report on this form to an Excel template and picks which lookup fills
' the form. printToExcel opens the template and writes the header fields and the rows of list to
' sheet1. It then writes the rows of ListView4 either to sheet2 or below the first table on
' sheet1, depending on CheckBox1. Finally it shows Excel and saves a timestamped copy. Button1
' exports only when list has rows, and Button3 runs show when any search field has text.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop


Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function printToExcel() As Boolean
        Try

            Dim excel As Excel.Application
            Dim workbook As Excel.Workbook
            Dim worksheet As Excel.Worksheet

            ' Excel is started through COM. If the template is missing under the startup folder,
            ' Open throws and the outer Catch shows its message box.
            excel = New Excel.ApplicationClass()
            workbook = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\isord.xls")
            worksheet = workbook.Worksheets("sheet1")

            Dim i, rowIndex, irowIndex As Integer
            Dim total = 0.0

            worksheet.Cells(2, 1) = CompanyNam
            worksheet.Cells(3, 1) = CompanyAddress1

            worksheet.Cells(6, 3) = cmbSlip.Text
            worksheet.Cells(6, 6) = txtId.Text
            worksheet.Cells(7, 3) = txtOrder.Text
            worksheet.Cells(8, 3) = txtDate.Text

            worksheet.Cells(9, 7) = "Print Date:"
            ' The two sheets stamp the print date differently: day 5 of month 3 becomes 05_03_
            ' here and 5_3_ on sheet2.
            worksheet.Cells(9, 8) = Format(Date.Now, "dd_MM_yyyy")

            worksheet.Cells(10, 1) = "Folio No"
            worksheet.Cells(10, 10) = "Weight"
            worksheet.Cells(10, 5) = "Quality"

            worksheet.Cells(10, 11) = "Wt.P/Sq.Mtr"

            ' Data rows start at 11, under the header row 10. Each item fills columns 1 to 11 from
            ' its text and subitems 1 to 10, so an item with fewer subitems throws into the outer
            ' Catch. The leading apostrophe makes Excel keep the folio as text. With three items,
            ' rows 11 to 13 are filled and rowIndex ends at 14.
            rowIndex = 11
            For i = 0 To list.Items.Count() - 1
                worksheet.Cells(rowIndex, 1) = "'" & list.Items(i).Text
                worksheet.Cells(rowIndex, 2) = list.Items(i).SubItems(1).Text
                worksheet.Cells(rowIndex, 3) = list.Items(i).SubItems(2).Text
                worksheet.Cells(rowIndex, 4) = list.Items(i).SubItems(3).Text
                worksheet.Cells(rowIndex, 5) = list.Items(i).SubItems(4).Text
                worksheet.Cells(rowIndex, 6) = list.Items(i).SubItems(5).Text
                worksheet.Cells(rowIndex, 7) = list.Items(i).SubItems(6).Text
                worksheet.Cells(rowIndex, 8) = list.Items(i).SubItems(7).Text
                worksheet.Cells(rowIndex, 9) = list.Items(i).SubItems(8).Text
                worksheet.Cells(rowIndex, 10) = list.Items(i).SubItems(9).Text
                worksheet.Cells(rowIndex, 11) = list.Items(i).SubItems(10).Text

                rowIndex = rowIndex + 1

            Next


            ' When unchecked, worksheet is reassigned to sheet2, so every later write lands there
            ' and sheet1 holds only the first table.
            If Not CheckBox1.Checked Then

                excel.Application.Visible = True
                worksheet = workbook.Worksheets("sheet2")
                worksheet.Cells(2, 1) = CompanyNam
                worksheet.Cells(3, 1) = CompanyAddress1
                worksheet.Cells(6, 2) = "Folio No"
                worksheet.Cells(6, 5) = "Name"
                worksheet.Cells(7, 2) = "Order No"
                worksheet.Cells(8, 2) = "Date"
                worksheet.Cells(6, 3) = cmbSlip.Text
                worksheet.Cells(6, 6) = txtId.Text
                worksheet.Cells(7, 3) = txtOrder.Text
                worksheet.Cells(8, 3) = txtDate.Text
                worksheet.Cells(9, 7) = "Print Date:"
                worksheet.Cells(9, 8) = Format(Date.Now, "d_M_yyyy")
                worksheet.Cells(10, 1) = "Item"
                worksheet.Cells(10, 2) = "Sub Item"
                worksheet.Cells(10, 3) = "Req.Qnty."
                worksheet.Cells(10, 4) = "Issu.Qnty."
                worksheet.Cells(10, 5) = "Ret.Qnty."
                worksheet.Cells(10, 6) = "Bal.Qnt."
            Else
                ' When checked, the second table goes on sheet1. With rowIndex at 14, row 14 stays
                ' blank, the header goes in row 15 and data starts at row 16.
                rowIndex = rowIndex + 1
                worksheet.Cells(rowIndex, 2) = "Item"
                worksheet.Cells(rowIndex, 3) = "Sub Item"
                worksheet.Cells(rowIndex, 4) = "Req.Qnty."
                worksheet.Cells(rowIndex, 5) = "Issu.Qnty."
                worksheet.Cells(rowIndex, 6) = "Ret.Qnty."
                worksheet.Cells(rowIndex, 7) = "Bal.Qnt."
                rowIndex = rowIndex + 1
            End If

            If Not CheckBox1.Checked Then

                ' Sheet2 data also starts at row 11, under its own header row 10.
                irowIndex = 11

                ' SubItems(3) is never written. Columns 4 to 6 take subitems 4 to 6.
                For i = 0 To ListView4.Items.Count() - 1
                    worksheet.Cells(irowIndex, 1) = "'" & ListView4.Items(i).Text
                    worksheet.Cells(irowIndex, 2) = ListView4.Items(i).SubItems(1).Text
                    worksheet.Cells(irowIndex, 3) = ListView4.Items(i).SubItems(2).Text
                    worksheet.Cells(irowIndex, 4) = ListView4.Items(i).SubItems(4).Text
                    worksheet.Cells(irowIndex, 5) = ListView4.Items(i).SubItems(5).Text
                    worksheet.Cells(irowIndex, 6) = ListView4.Items(i).SubItems(6).Text
                    irowIndex = irowIndex + 1
                Next

            Else
                Dim jrowIndex As Integer
                jrowIndex = rowIndex
                ' Uses the same subitems as the sheet2 layout but shifted one column right,
                ' starting in column 2 under the header written above.
                For i = 0 To ListView4.Items.Count() - 1
                    worksheet.Cells(jrowIndex, 2) = "'" & ListView4.Items(i).Text
                    worksheet.Cells(jrowIndex, 3) = ListView4.Items(i).SubItems(1).Text
                    worksheet.Cells(jrowIndex, 4) = ListView4.Items(i).SubItems(2).Text
                    worksheet.Cells(jrowIndex, 5) = ListView4.Items(i).SubItems(4).Text
                    worksheet.Cells(jrowIndex, 6) = ListView4.Items(i).SubItems(5).Text
                    worksheet.Cells(jrowIndex, 7) = ListView4.Items(i).SubItems(6).Text
                    jrowIndex = jrowIndex + 1
                Next
            End If
            excel.Application.Visible = True
            Try
                ' Underscores replace the separators because slashes and colons are not allowed in
                ' Windows file names (also the "/" of the title). A failed save is swallowed here,
                ' with no message and no releases.
                workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label1.Text.Replace("/", "_") & "_" & Format(Date.Now, "d_M_yyyy H_m"))

                ' These releases run only after a successful SaveAs. Excel stays open and visible
                ' for the user.
                releaseObject(excel)
                releaseObject(workbook)
                releaseObject(worksheet)

            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' ReleaseComObject lowers the wrapper's COM reference count. Setting obj to Nothing clears
    ''' only this ByVal copy, not the caller's variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Runs whether or not the release failed, so that freed wrappers are collected.
            GC.Collect()
        End Try
    End Sub




    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Exporting needs at least one row in list, because the report's first table comes from
        ' it.
        If list.Items.Count = 0 Then
            MsgBox("Please Select value To Order No or Slip No Feild", MsgBoxStyle.Information, "Error")
            cmbSlip.Focus()
        Else
            printToExcel()
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Or means any single filled field is enough to run show.
        If cmbSlip.Text <> "" Or txtId.Text <> "" Or txtOrder.Text <> "" Then
            show()
        Else
            MsgBox("Please Select Name or Slip No Feild", MsgBoxStyle.Information, "Select")
        End If
    End Sub

    ''' <summary>
    ''' Only one loader runs, chosen in this priority: slip, then order together with id, then order
    ''' alone, then id alone. For example, if slip and order are both filled, only the slip branch
    ''' runs.
    ''' </summary>
    Public Function show()

        If cmbSlip.Text <> "" Then
            loadAllRecord()
            showData()

        ElseIf txtOrder.Text <> "" And txtId.Text <> "" Then
            showDataidos()
        ElseIf txtOrder.Text <> "" Then
            showDatall()
        ElseIf txtId.Text <> "" Then
            showDataid()
        End If
        ' Runs after whichever branch was taken, and also when no field is filled, before the
        ' panel is hidden.
        LoadSlipData_byid()
        Panel5.Visible = False

    End Function


End Class
