' Fills an Excel template with the rows shown in listDue and opens it for the user. It also keeps
' the party-ID combo in step with whichever of three radio buttons is checked. Each radio handler
' clears listDue and calls loadPID, which picks its query from the checked button and refills
' cmbnam. The second button also shows cmbId and fills it through lod_fid first. printPayment only
' reads listDue, so it depends on that list having been filled elsewhere in the form, and every
' database read uses the shared connection con, which must already be open.
Partial Public Class Payment_Report
    Inherits System.Windows.Forms.Form

    Function printPayment() As Boolean
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass

        Dim wbk As Microsoft.Office.Interop.Excel.Workbook
        Try
            wbk = excelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\payment_bal_report.xls")
        Catch ex As Exception
            ' If the template cannot be opened, Excel is quit and released before the exception is
            ' rethrown to the caller.
            excelApp.Quit()
            releaseObject(excelApp)
            Throw
        End Try
        Dim wks As Microsoft.Office.Interop.Excel.Worksheet = wbk.Worksheets("sheet1")
        ' Rows 1 to 5 hold the heading block, and column 12 of row 7 is labelled for the TDS
        ' amount; data rows start below, at row 8.
        wks.Cells(1, 1) = TORVAVIK.components.CompanyNam
        wks.Cells(2, 1) = TORVAVIK.components.CompanyAddress1

        wks.Cells(4, 1) = "Payment Balance Report"
        wks.Cells(5, 1) = "Date: from " & Datfrom.Text & " to " & Datto.Text
        wks.Cells(5, 8) = DateTime.Today
        wks.Cells(7, 12) = "TDS Amt."

        Dim j, Count As Integer


        Count = listDue.Items.Count
        j = 8

        ' Each list item becomes one sheet row, with the item text in column 1 and subitems 1 to 9
        ' in columns 2 to 10. For example, the third item (k = 2) lands in row 10.
        For k As Integer = 0 To Count - 1
            wks.Cells(j, 1) = listDue.Items(k).Text
            wks.Cells(j, 2) = listDue.Items(k).SubItems(1).Text
            wks.Cells(j, 3) = listDue.Items(k).SubItems(2).Text
            wks.Cells(j, 4) = listDue.Items(k).SubItems(3).Text
            wks.Cells(j, 5) = listDue.Items(k).SubItems(4).Text
            ' The leading apostrophe makes Excel store subitem 5 as text instead of converting it
            ' to a number or date.
            wks.Cells(j, 6) = "'" & listDue.Items(k).SubItems(5).Text
            wks.Cells(j, 7) = listDue.Items(k).SubItems(6).Text
            wks.Cells(j, 8) = listDue.Items(k).SubItems(7).Text
            wks.Cells(j, 9) = listDue.Items(k).SubItems(8).Text
            wks.Cells(j, 10) = listDue.Items(k).SubItems(9).Text

            ' Rows with fewer subitems throw when index 10 or 11 is read; the error is ignored and
            ' that cell stays empty, so the loop continues.
            Try
                wks.Cells(j, 11) = listDue.Items(k).SubItems(10).Text
            Catch ex As Exception
            End Try
            Try
                wks.Cells(j, 12) = listDue.Items(k).SubItems(11).Text
            Catch ex As Exception
            End Try
            j = j + 1
        Next k

        ' Excel is made visible before saving, and the workbook stays open for the user
        ' afterwards.
        excelApp.Application.Visible = True

        Try

            ' The copy is named with today's date in dd_MM_yyyy form, and a failed save is ignored
            ' so the open report is unaffected.
            wbk.SaveAs(Application.StartupPath & "\Common Files\XL_report\Payment_report_" & Format(Date.Now(), "dd_MM_yyyy"))
        Catch ex As Exception


        End Try

        ' release the com objects

        releaseObject(excelApp)
        releaseObject(wbk)
        releaseObject(wks)

    End Function

    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection so the runtime wrappers around
    ''' Excel objects are freed; errors during release are swallowed.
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


    ''' <summary>
    ''' Buttons 1 and 3 hide cmbId and Label9, while button 2 shows them. Each handler clears
    ''' listDue so rows for another party type are not left on screen.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Label9.Visible = False
        cmbId.Visible = False
        listDue.Items.Clear()
        loadPID()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Label9.Visible = True
        cmbId.Visible = True
        listDue.Items.Clear()
        lod_fid()
        loadPID()
    End Sub

    ''' <summary>
    ''' Refills cmbId and its autocomplete source with each distinct finishing name. On a read error
    ''' the reader is closed, and the combo keeps whatever was added before the error.
    ''' </summary>
    Function lod_fid()
        cmbId.Text = ""
        cmbId.Items.Clear()
        cmbId.AutoCompleteCustomSource.Clear()
        Dim qur As String
        qur = "select distinct(finishingname) from finishingtype"
        Dim cd As MySql.Data.MySqlClient.MySqlDataReader
        Try
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(qur, con)
            cd = cmd.ExecuteReader
            While (cd.Read() = True)
                cmbId.Items.Add(cd.GetString(0))
                cmbId.AutoCompleteCustomSource.Add(cd.GetString(0))
            End While
            cd.Close()
        Catch ex As Exception
            If cd IsNot Nothing Then cd.Close()
        End Try
    End Function
    Private Sub listDue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listDue.SelectedIndexChanged

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        listDue.Items.Clear()
        Label9.Visible = False
        cmbId.Visible = False
        loadPID()
    End Sub

    ''' <summary>
    ''' Fills the ID combo on opening for whichever radio button starts checked.
    ''' </summary>
    Private Sub Payment_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadPID()
    End Sub

    ''' <summary>
    ''' The checked button picks the source: finisher IDs for button 2, received IDs for button 1,
    ''' and sid values for button 3. Any error is swallowed, leaving cmbnam empty or partly filled.
    ''' </summary>
    Function loadPID() As Boolean
        Try
            cmbnam.AutoCompleteCustomSource.Clear()
            cmbnam.Items.Clear()
            Dim qur As String

            If RadioButton2.Checked = True Then
                qur = "select distinct(fid) from finisher order by fid"
            ElseIf RadioButton1.Checked = True Then
                qur = "select distinct(id) from recieved order by id"
            ElseIf RadioButton3.Checked = True Then
                qur = "select distinct(sid) from Purchase Carpet order by sid"
            End If

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(qur, con)
            Dim cd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            Try
                While (cd.Read() = True)
                    cmbnam.Items.Add(cd.GetValue(0))
                    cmbnam.AutoCompleteCustomSource.Add(cd.GetValue(0))
                End While
                cd.Close()
            Catch ex As Exception
            Finally
                cd.Close()
            End Try

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' txtLrat can be edited only while CheckBox1 is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            txtLrat.Enabled = True
        Else
            txtLrat.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Checking chkalYd clears ChkalMtr, and the handler below does the reverse, so at most one is
    ''' on. Unchecking either changes nothing, so both may be off.
    ''' </summary>
    Private Sub chkalYd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalYd.CheckedChanged
        If chkalYd.Checked = True Then
            ChkalMtr.Checked = False
        Else

        End If

    End Sub

    Private Sub ChkalMtr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkalMtr.CheckedChanged
        If ChkalMtr.Checked = True Then
            chkalYd.Checked = False
        Else

        End If

    End Sub
End Class
