' Exports the rows of a list view on this form into a copy of an Excel template through Office
' interop, and saves that copy under a time-stamped name. Button2_Click chooses the export from
' the checked radio button: printBazar and printissu read ListView4, and printBazarpur reads
' ListView1 and adds a totals row. Each export runs in the same order: open the template, write
' header rows 1 to 4, write one sheet row per list item starting at row 6, make Excel visible,
' save with SaveAs, then release the COM objects through releaseObject. The radio-button handlers
' and the form's Load event all reload the selection lists through lod_id_osno.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows ListView2 and hides ListView1. It also clears both lists and both combo texts before
    ''' lod_id_osno reloads, so no rows or selections from the other mode are carried over.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ListView1.Visible = False
        ListView2.Visible = True
        ListView2.Items.Clear()
        ListView1.Items.Clear()
        cmbOrderSheetNo.Text = ""
        cmbid.Text = ""
        lod_id_osno()
    End Sub


    ''' <summary>
    ''' Does the same as the RadioButton1 handler but shows ListView1, which is the list that
    ''' printBazarpur exports.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ListView2.Visible = False
        ListView1.Visible = True
        ListView2.Items.Clear()
        ListView1.Items.Clear()
        cmbOrderSheetNo.Text = ""
        cmbid.Text = ""
        lod_id_osno()
    End Sub

    Private Sub Bazar_Regester_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lod_id_osno()
    End Sub

    ''' <summary>
    ''' The ElseIf chain checks the radio buttons in the order 1, 2, 4, 3 and runs only the first
    ''' checked branch. If none is checked, nothing is exported.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton1.Checked = True Then
            printBazar()
        ElseIf RadioButton2.Checked = True Then
            printBazarpur()
        ElseIf RadioButton4.Checked = True Then
            printissu()
        ElseIf RadioButton3.Checked = True Then
            printinv()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column layout as printBazar, but opens Print_Bazar2.xls and labels row 4
    ''' "Order No.:". Every ListView4 item needs at least 19 subitems (index 18). A shorter item
    ''' throws inside the loop, and the outer Catch handles it.
    ''' </summary>
    Function printissu() As Boolean
        Dim i As Integer
        Dim NoOfRows As Integer
        NoOfRows = ListView4.Items.Count
        If NoOfRows = 0 Then
            MsgBox("Please add data into the list...")
        End If

        Dim ExcelApp As New Excel.Application
        Dim ExcelBook As Excel.Workbook
        Try
            ' If the template cannot be opened, the new Excel process is quit and released before
            ' the exception is rethrown to the caller. This keeps a hidden Excel instance from
            ' being left running.
            ExcelBook = ExcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Bazar2.xls")
        Catch
            ExcelApp.Quit()
            releaseObject(ExcelApp)
            Throw
        End Try

        ' The template must contain a worksheet named "sheet1".
        Dim ExcelSheet As _
         Excel.Worksheet = ExcelBook.Worksheets("sheet1")

        ' Rows 1 and 2 hold the company name and address, row 3 the date range, and row 4 the
        ' order and ID selections. Data starts at row 6, so row 5 is left as the template has it.
        ExcelSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        ExcelSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
        ExcelSheet.Cells(3, 1) = "Date: from " & Datfrom.Text & " to " & Datto.Text
        ExcelSheet.Cells(4, 1) = "Order No.: " & cmbOrderSheetNo.Text
        ExcelSheet.Cells(4, 4) = "ID: " & cmbid.Text
        Dim Row As Integer = 6

        Try
            For i = 0 To NoOfRows - 1
                ' The leading apostrophe makes Excel store the value as text instead of converting
                ' it, for example keeping "007" as it is. Columns 1 and 6 are written this way.
                ExcelSheet.Cells(Row, 1) = "'" & ListView4.Items.Item(i).Text
                ExcelSheet.Cells(Row, 2) = ListView4.Items.Item(i).SubItems(1).Text
                ExcelSheet.Cells(Row, 3) = ListView4.Items.Item(i).SubItems(2).Text
                ExcelSheet.Cells(Row, 4) = ListView4.Items.Item(i).SubItems(3).Text
                ExcelSheet.Cells(Row, 5) = ListView4.Items.Item(i).SubItems(4).Text
                ExcelSheet.Cells(Row, 6) = "'" & ListView4.Items.Item(i).SubItems(5).Text
                ExcelSheet.Cells(Row, 7) = ListView4.Items.Item(i).SubItems(6).Text
                ExcelSheet.Cells(Row, 8) = ListView4.Items.Item(i).SubItems(7).Text
                ' Columns 9 to 11 take subitems 9, 10 and 8 in that order, so the list order is
                ' not kept here. Subitem 8 ends up in column 11. Every other column N takes
                ' subitem N-1.
                ExcelSheet.Cells(Row, 9) = ListView4.Items.Item(i).SubItems(9).Text
                ExcelSheet.Cells(Row, 10) = ListView4.Items.Item(i).SubItems(10).Text
                ExcelSheet.Cells(Row, 11) = ListView4.Items.Item(i).SubItems(8).Text
                ExcelSheet.Cells(Row, 12) = ListView4.Items.Item(i).SubItems(11).Text
                ExcelSheet.Cells(Row, 13) = ListView4.Items.Item(i).SubItems(12).Text
                ExcelSheet.Cells(Row, 14) = ListView4.Items.Item(i).SubItems(13).Text
                ExcelSheet.Cells(Row, 15) = ListView4.Items.Item(i).SubItems(14).Text
                ExcelSheet.Cells(Row, 16) = ListView4.Items.Item(i).SubItems(15).Text
                ExcelSheet.Cells(Row, 17) = ListView4.Items.Item(i).SubItems(16).Text
                ExcelSheet.Cells(Row, 18) = ListView4.Items.Item(i).SubItems(17).Text
                ExcelSheet.Cells(Row, 19) = ListView4.Items.Item(i).SubItems(18).Text

                Row = Row + 1
            Next
            ' Excel is made visible before the save, so the outer Catch can use Visible to tell
            ' whether the failure happened before this point.
            ExcelApp.Application.Visible = True
            Try
                ' The name uses only hour, minute and second, so runs at the same time of day
                ' produce the same name. If this save throws, the fixed name Bazar_B is tried. An
                ' exception from that second save reaches the outer Catch.
                ExcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazar_" & Format(DateTime.Now, "HH_mm_ss"))
                ' Only the COM references are released. Quit is not called, so the visible
                ' workbook stays open for the user.
                releaseObject(ExcelApp)
                releaseObject(ExcelBook)
                releaseObject(ExcelSheet)
            Catch ex As Exception
                ExcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazar_B")
                releaseObject(ExcelApp)
                releaseObject(ExcelBook)
                releaseObject(ExcelSheet)
            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            ' Excel is closed without saving and quit only while it is still hidden. Once it has
            ' been made visible, the window is left open.
            If Not ExcelApp.Visible Then
                ExcelBook.Close(False)
                ExcelApp.Quit()
            End If
            releaseObject(ExcelApp)
            releaseObject(ExcelBook)
            releaseObject(ExcelSheet)
        End Try
    End Function

    ''' <summary>
    ''' Same flow and column mapping as printissu, but it uses the Print_Bazar.xls template and
    ''' labels row 4 "Order Sheet No.:".
    ''' </summary>
    Function printBazar() As Boolean
        Dim i As Integer
        Dim NoOfRows As Integer
        NoOfRows = ListView4.Items.Count
        If NoOfRows = 0 Then
            MsgBox("Please add data into the list...")
        End If

        Dim ExcelApp As New Excel.Application
        Dim ExcelBook As Excel.Workbook
        Try
            ExcelBook = ExcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Bazar.xls")
        Catch
            ExcelApp.Quit()
            releaseObject(ExcelApp)
            Throw
        End Try

        Dim ExcelSheet As _
         Excel.Worksheet = ExcelBook.Worksheets("sheet1")

        ExcelSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        ExcelSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
        ExcelSheet.Cells(3, 1) = "Date: from " & Datfrom.Text & " to " & Datto.Text
        ExcelSheet.Cells(4, 1) = "Order Sheet No.: " & cmbOrderSheetNo.Text
        ExcelSheet.Cells(4, 4) = "ID: " & cmbid.Text
        Dim Row As Integer = 6

        Try
            For i = 0 To NoOfRows - 1
                ExcelSheet.Cells(Row, 1) = "'" & ListView4.Items.Item(i).Text
                ExcelSheet.Cells(Row, 2) = ListView4.Items.Item(i).SubItems(1).Text
                ExcelSheet.Cells(Row, 3) = ListView4.Items.Item(i).SubItems(2).Text
                ExcelSheet.Cells(Row, 4) = ListView4.Items.Item(i).SubItems(3).Text
                ExcelSheet.Cells(Row, 5) = ListView4.Items.Item(i).SubItems(4).Text
                ExcelSheet.Cells(Row, 6) = "'" & ListView4.Items.Item(i).SubItems(5).Text
                ExcelSheet.Cells(Row, 7) = ListView4.Items.Item(i).SubItems(6).Text
                ExcelSheet.Cells(Row, 8) = ListView4.Items.Item(i).SubItems(7).Text
                ExcelSheet.Cells(Row, 9) = ListView4.Items.Item(i).SubItems(9).Text
                ExcelSheet.Cells(Row, 10) = ListView4.Items.Item(i).SubItems(10).Text
                ExcelSheet.Cells(Row, 11) = ListView4.Items.Item(i).SubItems(8).Text
                ExcelSheet.Cells(Row, 12) = ListView4.Items.Item(i).SubItems(11).Text
                ExcelSheet.Cells(Row, 13) = ListView4.Items.Item(i).SubItems(12).Text
                ExcelSheet.Cells(Row, 14) = ListView4.Items.Item(i).SubItems(13).Text
                ExcelSheet.Cells(Row, 15) = ListView4.Items.Item(i).SubItems(14).Text
                ExcelSheet.Cells(Row, 16) = ListView4.Items.Item(i).SubItems(15).Text
                ExcelSheet.Cells(Row, 17) = ListView4.Items.Item(i).SubItems(16).Text
                ExcelSheet.Cells(Row, 18) = ListView4.Items.Item(i).SubItems(17).Text
                ExcelSheet.Cells(Row, 19) = ListView4.Items.Item(i).SubItems(18).Text

                Row = Row + 1
            Next
            ExcelApp.Application.Visible = True
            Try
                ExcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazar_" & Format(DateTime.Now, "HH_mm_ss"))
                releaseObject(ExcelApp)
                releaseObject(ExcelBook)
                releaseObject(ExcelSheet)
            Catch ex As Exception
                ExcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazar_B")
                releaseObject(ExcelApp)
                releaseObject(ExcelBook)
                releaseObject(ExcelSheet)
            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            If Not ExcelApp.Visible Then
                ExcelBook.Close(False)
                ExcelApp.Quit()
            End If
            releaseObject(ExcelApp)
            releaseObject(ExcelBook)
            releaseObject(ExcelSheet)
        End Try
    End Function

    ''' <summary>
    ''' Reads ListView1 into Print_Bazarpur.xls and skips the address row. The item loop has no
    ''' surrounding Try, so an error there propagates to Button2_Click.
    ''' </summary>
    Function printBazarpur() As Boolean
        Dim i As Integer
        Dim NoOfRows As Integer
        NoOfRows = ListView1.Items.Count
        If NoOfRows = 0 Then
            MsgBox("Please add data into the list...")
        End If

        Dim ExcelApp As New Excel.Application
        Dim ExcelBook As Excel.Workbook
        Try
            ExcelBook = ExcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Bazarpur.xls")
        Catch
            ExcelApp.Quit()
            releaseObject(ExcelApp)
            Throw
        End Try

        Dim ExcelSheet As _
            Excel.Worksheet = ExcelBook.Worksheets("sheet1")


        ExcelSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        ExcelSheet.Cells(3, 1) = "Date: from " & Datfrom.Text & " to " & Datto.Text
        ExcelSheet.Cells(4, 1) = "Order Sheet No.: " & cmbOrderSheetNo.Text
        ExcelSheet.Cells(4, 4) = "ID: " & cmbid.Text
        Dim Row As Integer = 6
        Dim ctn As Decimal
        Dim qty As Decimal
        Dim wght As Decimal
        For i = 0 To NoOfRows - 1
            ' Column 1 is written without the text apostrophe. Here columns 1 to 15 take subitems
            ' 0 to 14 in order.
            ExcelSheet.Cells(Row, 1) = ListView1.Items.Item(i).Text
            ExcelSheet.Cells(Row, 2) = ListView1.Items.Item(i).SubItems(1).Text
            ExcelSheet.Cells(Row, 3) = ListView1.Items.Item(i).SubItems(2).Text
            ExcelSheet.Cells(Row, 4) = ListView1.Items.Item(i).SubItems(3).Text
            ExcelSheet.Cells(Row, 5) = ListView1.Items.Item(i).SubItems(4).Text
            ExcelSheet.Cells(Row, 6) = "'" & ListView1.Items.Item(i).SubItems(5).Text
            ExcelSheet.Cells(Row, 7) = ListView1.Items.Item(i).SubItems(6).Text
            ExcelSheet.Cells(Row, 8) = ListView1.Items.Item(i).SubItems(7).Text


            ExcelSheet.Cells(Row, 9) = ListView1.Items.Item(i).SubItems(8).Text
            ExcelSheet.Cells(Row, 10) = ListView1.Items.Item(i).SubItems(9).Text
            ExcelSheet.Cells(Row, 11) = ListView1.Items.Item(i).SubItems(10).Text

            ExcelSheet.Cells(Row, 12) = ListView1.Items.Item(i).SubItems(11).Text
            ' Each of subitems 12 to 14 is written inside its own empty Catch. An item with fewer
            ' subitems leaves those cells blank instead of stopping the export.
            Try
                ExcelSheet.Cells(Row, 13) = ListView1.Items.Item(i).SubItems(12).Text
            Catch ex As Exception
            End Try
            Try
                ExcelSheet.Cells(Row, 14) = ListView1.Items.Item(i).SubItems(13).Text
            Catch ex As Exception
            End Try
            Try
                ExcelSheet.Cells(Row, 15) = ListView1.Items.Item(i).SubItems(14).Text
            Catch ex As Exception
            End Try


            ' Row is advanced before the totals are added, so after the loop it points to the
            ' first row below the data.
            Row = Row + 1

            ' Subitems 9 and 10 are summed through implicit conversion from text to Decimal. Empty
            ' or non-numeric text throws out of the method. For example, "2" and "3.5" give ctn =
            ' 5.5.
            ctn = ctn + (ListView1.Items.Item(i).SubItems(9).Text)
            qty = qty + (ListView1.Items.Item(i).SubItems(10).Text)
            ' Weight is added only when subitem 14 exists, which matches the guarded write to
            ' column 15.
            If ListView1.Items.Item(i).SubItems.Count > 14 Then
                wght = wght + (ListView1.Items.Item(i).SubItems(14).Text)
            End If
        Next

        ' The totals go under their own columns. For example, three items fill rows 6 to 8, and
        ' the totals go on row 9 in columns 10, 11 and 15.
        ExcelSheet.Cells(Row, 10) = ctn
        ExcelSheet.Cells(Row, 11) = qty
        ExcelSheet.Cells(Row, 15) = wght
        ExcelApp.Application.Visible = True
        Try
            ' This name includes the date and a 24-hour time, so only two saves in the same second
            ' share it. If the save throws, the fallback name Bazarpur_B is used.
            ExcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazar_pur" & Format(DateTime.Now, "dd_MM_yyyy_HH_mm_ss"))
            releaseObject(ExcelApp)
            releaseObject(ExcelBook)
            releaseObject(ExcelSheet)
        Catch ex As Exception
            ' A failure of the fallback save is shown as a message and not thrown. The COM objects
            ' are released in either case.
            Try
                ExcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazarpur_B")
            Catch ex2 As Exception
                MsgBox(ex2.Message, MsgBoxStyle.Information, "Error")
            End Try
            releaseObject(ExcelApp)
            releaseObject(ExcelBook)
            releaseObject(ExcelSheet)
        End Try

    End Function

End Class
