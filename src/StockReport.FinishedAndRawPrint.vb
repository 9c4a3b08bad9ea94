' Exports in-stock records to an Excel sheet built from a template workbook. When CheckBox9 is
' checked, rows from finishedstock are written first, and rows from finishingstock follow. Both
' loops use the same row counter j, so the second table continues directly below the first. Each
' row's area comes from calculateArea, which leaves its result in the shared field cAREA, so that
' field is read right after each call. Summary rows go below the data, and the workbook is then
' saved under a name built from Label29 and the current time.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

#Region "Receive Raw Material"
    Public Function printraw_finished() As Boolean
        ' Data starts at sheet row 7, below the template's header rows. Both loops advance j,
        ' which also fixes where the summary rows land.
        Dim j As Integer = 7
        Dim countf As Integer = 0
        Dim countr As Integer = 0
        Dim rawarea As Double = 0.0
        Dim finishedarea As Double = 0.0
        Dim totalarea As Double = 0.0
        Dim totalpiecesf As Integer = 0
        Dim totalpiecesr As Integer = 0
        Dim totalareaf As Double = 0.0
        Dim totalareaRaw As Double = 0.0
        Dim totalpieces As Integer = 0
        Dim rd As MySqlDataReader
        Dim row As Integer = 0
        Dim unit As String = ""

        '---------------xls work------------------

        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        xlApp = New Excel.ApplicationClass
        ' The template is opened from a folder under the application's startup path. Excel is made
        ' visible before filling, so the user sees the sheet as it is written.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\stockreport.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlApp.Visible = True


        If CheckBox9.Checked = True Then
            Dim selectcommand As String = "select * from finishedstock where instock=1 order by quality "
            Dim cm As New MySqlCommand(selectcommand, con)
            Dim reader As MySqlDataReader = cm.ExecuteReader
            Try
            While reader.Read
                unit = ""
                xlWorkSheet.Cells(1, 1) = ""
                xlWorkSheet.Cells(2, 1) = ""
                xlWorkSheet.Cells(4, 4) = "Report For Finished and Raw Stock"
                xlWorkSheet.Cells(j, 3) = reader.GetValue(1)
                ' The leading apostrophe makes Excel store the value as text, so codes with
                ' leading zeros are not turned into numbers.
                xlWorkSheet.Cells(j, 4) = "'" & reader.GetValue(2)
                xlWorkSheet.Cells(j, 5) = "'" & reader.GetValue(3)
                xlWorkSheet.Cells(j, 6) = reader.GetValue(5)
                xlWorkSheet.Cells(j, 7) = reader.GetValue(4)
                ' Column 8 of the record holds the unit code. It is trimmed so that a padded value
                ' such as "M " still matches the single-letter checks below.
                unit = reader.GetValue(8)
                unit = Trim(unit)
                ' Each unit code picks its own calculateArea mode. If no code matches, cAREA is
                ' set to 0, so no earlier row's area is written below.
                If unit = "M" Then
                    calculateArea(reader.GetValue(4), "Meter")
                ElseIf unit = "F" Then
                    calculateArea(reader.GetValue(4), "Feet")
                ElseIf unit = "Y" Then
                    calculateArea(reader.GetValue(4), "Yard")
                ElseIf unit = "I" Then
                    calculateArea(reader.GetValue(4), "Inch")
                ElseIf unit = "P" Then
                    calculateArea(reader.GetValue(4), "Piece")
                Else
                    cAREA = 0
                End If
                xlWorkSheet.Cells(j, 8) = cAREA
                rawarea += Convert.ToDouble(cAREA)
                xlWorkSheet.Cells(j, 9) = reader.GetValue(0)
                j += 1
                countr += 1

            End While
            Finally
            reader.Close()
            End Try

            row = j + 2
        End If


        '----------------------finishing stock retrive-------------------

        Dim selectcommand1 As String = "select * from finishingstock where instock=1 Order by quality "
        Dim cm1 As New MySqlCommand(selectcommand1, con)
        Try

            ' The reader is opened inside Try, so Finally closes it even when reading fails part
            ' way. Closing it again after the normal close on the loop's exit is harmless.
            rd = cm1.ExecuteReader
            While rd.Read

                unit = ""
                xlWorkSheet.Cells(j, 3) = rd.GetValue(1)
                xlWorkSheet.Cells(j, 4) = "'" & rd.GetValue(2)
                xlWorkSheet.Cells(j, 5) = "'" & rd.GetValue(3)
                xlWorkSheet.Cells(j, 6) = rd.GetValue(5)
                xlWorkSheet.Cells(j, 7) = rd.GetValue(4)
                unit = rd.GetValue(8)
                unit = Trim(unit)
                If unit = "M" Then
                    calculateArea(rd.GetValue(4), "Meter")
                ElseIf unit = "F" Then
                    calculateArea(rd.GetValue(4), "Feet")
                ElseIf unit = "Y" Then
                    calculateArea(rd.GetValue(4), "Yard")
                ElseIf unit = "I" Then
                    calculateArea(rd.GetValue(4), "Inch")
                ElseIf unit = "P" Then
                    calculateArea(rd.GetValue(4), "Piece")
                Else
                    cAREA = 0
                End If
                xlWorkSheet.Cells(j, 8) = cAREA
                ' The area is summed separately from the first table's rawarea, so the summary
                ' below covers only this table.
                finishedarea = finishedarea + Convert.ToDouble(cAREA)
                xlWorkSheet.Cells(j, 9) = rd.GetValue(0)
                j += 1
                countf += 1

            End While
            rd.Close()

            ' This summary row sits one row below the last data row and holds only the second
            ' table's piece count and area.
            xlWorkSheet.Cells(j + 1, 3) = "Total Raw Stock"
            xlWorkSheet.Cells(j + 1, 5) = "Pieces:"
            xlWorkSheet.Cells(j + 1, 6) = countf
            xlWorkSheet.Cells(j + 1, 7) = "Area:"
            xlWorkSheet.Cells(j + 1, 8) = finishedarea
            ' The grand total goes at j - 2. For example, if the last data row is 20, j is 21,
            ' this summary is at 22, j becomes 26, and the grand total lands at 24, leaving one
            ' blank row between them.
            j = j + 5
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Returning here skips the grand total and the save, so the partly filled workbook
            ' stays open and unsaved in Excel.
            Return False
        Finally
            If rd IsNot Nothing Then rd.Close()
        End Try
        ' When CheckBox9 is unchecked, rawarea and countr are still 0, so the totals equal the
        ' second table's figures.
        totalareaf = rawarea + finishedarea
        totalpieces = countr + countf
        xlWorkSheet.Cells(j - 2, 3) = "Total Stock"
        xlWorkSheet.Cells(j - 2, 5) = "Pieces:"
        xlWorkSheet.Cells(j - 2, 6) = totalpieces
        xlWorkSheet.Cells(j - 2, 7) = "Area:"
        xlWorkSheet.Cells(j - 2, 8) = totalareaf

        Try
            ' The name joins Label29's text with the day, month, year and time, without zero
            ' padding. Underscores keep the name free of slashes and colons.
            xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_Report\" + Label29.Text + "_" + Format(DateTime.Now, "d_M_yyyy H_m_s"))
            ' The COM objects are released after saving. Any error here is caught and ignored, so
            ' a failed save shows no message.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch ex As Exception
        End Try

    End Function
#End Region



End Class
