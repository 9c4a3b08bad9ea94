' Exports the rows of ListView3 into a copy of an Excel sale template, adds a totals row and saves
' the workbook under a timestamped name, then releases the Excel COM objects. releaseObject is the
' shared cleanup that printinv calls on every exit path after Excel has started. The remaining
' handlers open other report forms modally, or reset the list views and combo boxes before
' reloading them through lod_id_osno.
Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    Public Function printinv() As Boolean
        Dim noitem = ListView3.Items.Count

        ' With an empty list the user is warned and the function exits before Excel is started, so
        ' no COM objects exist to release.
        If noitem = 0 Then
            MsgBox("Please add data into the list...")
            Exit Function
        End If

        Dim totAfCh, totgrant, totinterst, tottotal, totvat As Decimal
        totgrant = 0
        totinterst = 0
        totAfCh = 0
        tottotal = 0
        totvat = 0


        Dim x1 As New Microsoft.Office.Interop.Excel.Application
        Dim x2 As Microsoft.Office.Interop.Excel.Workbook
        Try
            ' If the template cannot be opened, the Excel instance is quit and released before the
            ' exception is rethrown, so no hidden Excel process is left running.
            x2 = x1.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_sale.xls")
        Catch
            x1.Quit()
            releaseObject(x1)
            Throw
        End Try
        Dim x3 As Microsoft.Office.Interop.Excel.Worksheet = x2.Worksheets("sheet1")
        With x3
            .Cells(1, 1) = CompanyNam
            .Cells(3, 1) = "Date: " & "from " & Datfrom.Text & " to " & Datto.Text
            .Cells(4, 4) = "Invoice No.: " & cmbid.Text


            Dim count As Integer

            ' Item rows start at row 6, below the header cells written to rows 1, 3 and 4.
            count = 6

            Dim i As Integer
            For i = 0 To (noitem - 1)

                .Cells(count, 1) = ListView3.Items(i).Text
                .Cells(count, 2) = ListView3.Items(i).SubItems(1).Text
                .Cells(count, 3) = ListView3.Items(i).SubItems(3).Text
                .Cells(count, 4) = ListView3.Items(i).SubItems(4).Text
                ' The leading apostrophe makes Excel store this column as text rather than
                ' converting it to a number or date.
                .Cells(count, 5) = "'" & ListView3.Items(i).SubItems(5).Text

                .Cells(count, 6) = ListView3.Items(i).SubItems(6).Text
                .Cells(count, 7) = ListView3.Items(i).SubItems(7).Text

                .Cells(count, 8) = ListView3.Items(i).SubItems(8).Text
                .Cells(count, 9) = ListView3.Items(i).SubItems(9).Text
                .Cells(count, 10) = ListView3.Items(i).SubItems(10).Text
                .Cells(count, 11) = ListView3.Items(i).SubItems(11).Text

                ' Columns 12 to 14 are written only when the row has those subitems; a missing one
                ' leaves the cell blank and the loop continues.
                Try
                    .Cells(count, 12) = ListView3.Items(i).SubItems(12).Text
                Catch ex As Exception

                End Try

                Try
                    .Cells(count, 13) = ListView3.Items(i).SubItems(13).Text
                Catch ex As Exception

                End Try
                Try
                    .Cells(count, 14) = ListView3.Items(i).SubItems(14).Text
                Catch ex As Exception

                End Try
                count = count + 1

                ' Subitem text is converted implicitly to Decimal, so "12.50" adds 12.50, while
                ' empty or non-numeric text raises an exception out of the loop.
                tottotal = tottotal + ListView3.Items(i).SubItems(8).Text
                totAfCh = totAfCh + ListView3.Items(i).SubItems(9).Text
                totinterst = totinterst + ListView3.Items(i).SubItems(11).Text
                totvat = totvat + ListView3.Items(i).SubItems(13).Text
                totgrant = totgrant + ListView3.Items(i).SubItems(14).Text
            Next i
            ' The totals go on the row after the last item: with three items in rows 6 to 8, count
            ' is 9 here.
            .Cells(count, 7) = "Total"
            .Cells(count, 8) = tottotal
            .Cells(count, 9) = totAfCh
            .Cells(count, 11) = totinterst
            .Cells(count, 13) = totvat
            .Cells(count, 14) = totgrant

            ' Excel is made visible before saving, so the user sees the filled sheet.
            x1.Application.Visible = True

        End With
        Try
            ''Try to save as to XL_Report 
            x2.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazar_pur" & Format(DateTime.Now, "dd_MM_yyyy_HH_mm_ss"))

            releaseObject(x1)
            releaseObject(x2)
            releaseObject(x3)
        Catch ex As Exception
            ''Excution will go to here
            ''For case which file may open or any other can try 
            Try
                ' If the timestamped save fails, a fixed fallback name is tried, and the COM
                ' objects are released whether or not this second save succeeds.
                x2.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bazarpur_B")
            Finally
                releaseObject(x1)
                releaseObject(x2)
                releaseObject(x3)
            End Try
        End Try
    End Function
    ''' <summary>
    ''' Errors from ReleaseComObject are swallowed, and GC.Collect runs in every case so that
    ''' released COM wrappers are finalized promptly.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fm As New DayBookCarpets
        fm.ShowDialog()
        ' ShowDialog blocks until the report form closes, so Focus runs only afterwards.
        fm.Focus()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fm As New Material_Purchase_and_Issue_Report
        fm.ShowDialog()
        fm.Focus()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim fm As New pur_report
        fm.ShowDialog()
        fm.Focus()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so each change runs this reset, which
    ''' clears both lists and combos, shows ListView1 and reloads them with lod_id_osno.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ListView2.Visible = False
        ListView1.Visible = True
        ListView2.Items.Clear()
        ListView1.Items.Clear()
        cmbOrderSheetNo.Text = ""
        cmbid.Text = ""
        lod_id_osno()
    End Sub

    ''' <summary>
    ''' Performs the same reset as RadioButton3, so either option leaves the form in the same
    ''' cleared state before the reload.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ListView2.Visible = False
        ListView1.Visible = True
        ListView2.Items.Clear()
        ListView1.Items.Clear()
        cmbOrderSheetNo.Text = ""
        cmbid.Text = ""
        lod_id_osno()
    End Sub
End Class
