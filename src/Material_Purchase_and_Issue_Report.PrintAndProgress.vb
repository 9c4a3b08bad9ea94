Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    Public Structure MaterialData
        Dim Dates As String
        Dim ChallanNo As String
        Dim Name As String
        Dim PurchaseQuantity As String
        Dim TwistingIssueQnty As String
        Dim BalanaceQuantity As String
    End Structure
#End Region


    ''' <summary>
    ''' No value is ever assigned to print, so it always returns False.
    ''' </summary>
    Public Function print() As Boolean
        Dim xlapp As New Excel.ApplicationClass
        Dim xlbook As Excel.Workbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\mat_pur_iss_report.xls")
        Dim xlsheet As Excel.Worksheet = xlbook.Worksheets("sheet1")
        ' Var for excel file datagrid
        Dim count, i As Integer
        Dim tqty As Double
        tqty = 0.0
        ' Rows 1-5 hold the titles and row 6 the column headers, so data starts at row 7.
        count = 7
        i = 0
        ' excel out To existing  file
        If RadioButton1.Checked = True Then
            xlsheet.Cells(1, 1) = "Yarn Purchase And Issue Report"
            xlsheet.Cells(6, 4) = "Opn.Bal."
            xlsheet.Cells(6, 5) = "Pur.Qnt."
            xlsheet.Cells(6, 6) = "Dyg.Iss."
            xlsheet.Cells(6, 7) = "Weav.Iss."
            xlsheet.Cells(6, 8) = "Dyg.Rec."
            xlsheet.Cells(6, 9) = "Weav.Rec."
            xlsheet.Cells(6, 10) = "Clos.Bal."
        Else
            xlsheet.Cells(1, 1) = "Yarn Dyeng Issue And Receive Report"
            xlsheet.Cells(3, 1) = "Name" & ComboBox1.Text
            xlsheet.Cells(6, 4) = "Dyg.Iss."
            xlsheet.Cells(6, 5) = "Dyg.Rec."
            xlsheet.Cells(6, 6) = "Clos.Bal."
        End If
        xlsheet.Cells(2, 1) = Global.TORVAVIK.components.CompanyNam
        xlsheet.Cells(4, 1) = "Material :" & "   " & cmbitem.Text & "  " & cmbsubitem.Text
        xlsheet.Cells(5, 1) = "Date" & Datfrom.Text & " To" & Datto.Text

        ' Each list row goes to sheet row 7 onward. List columns 0-2 go to sheet columns 1-3; the
        ' purchase layout's columns 3-9 (Opn.Bal. to Clo.Bal.) go to sheet columns 4-10 and the
        ' dyeing layout's columns 4-7 to sheet columns 4-7.
        Dim o As Integer = If(RadioButton1.Checked, 1, 0)
        For i = 0 To ListView1.Items.Count - 1
            ' Each cell has its own Try, so a row with fewer subitems leaves that cell blank
            ' instead of stopping the export.
            Try
                xlsheet.Cells(count, 1) = ListView1.Items.Item(i).SubItems(0).Text() 'Date
            Catch ex As Exception
                xlsheet.Cells(count, 1) = ""
            End Try
            Try
                xlsheet.Cells(count, 2) = ListView1.Items.Item(i).SubItems(1).Text() 'Cahllan No
            Catch ex As Exception
                xlsheet.Cells(count, 2) = ""
            End Try
            Try
                xlsheet.Cells(count, 3) = ListView1.Items.Item(i).SubItems(2).Text() 'Name
            Catch ex As Exception
                xlsheet.Cells(count, 3) = ""
            End Try

            Try
                xlsheet.Cells(count, 4) = ListView1.Items.Item(i).SubItems(4 - o).Text()
            Catch ex As Exception
                xlsheet.Cells(count, 4) = ""
            End Try
            Try
                xlsheet.Cells(count, 5) = ListView1.Items.Item(i).SubItems(5 - o).Text()
            Catch ex As Exception
                xlsheet.Cells(count, 5) = ""
            End Try

            Try
                xlsheet.Cells(count, 6) = ListView1.Items.Item(i).SubItems(6 - o).Text()
            Catch ex As Exception
                xlsheet.Cells(count, 6) = ""
            End Try
            Try
                xlsheet.Cells(count, 7) = ListView1.Items.Item(i).SubItems(7 - o).Text()
            Catch ex As Exception
                xlsheet.Cells(count, 7) = ""
            End Try
            ' Only the purchase layout fills sheet columns 8 to 10; the dyeing layout has headers
            ' up to column 6.
            If RadioButton1.Checked = True Then
                Try
                    xlsheet.Cells(count, 8) = ListView1.Items.Item(i).SubItems(7).Text()
                Catch ex As Exception
                    xlsheet.Cells(count, 8) = ""
                End Try
                Try
                    xlsheet.Cells(count, 9) = ListView1.Items.Item(i).SubItems(8).Text()
                Catch ex As Exception
                    xlsheet.Cells(count, 9) = ""
                End Try
                Try
                    xlsheet.Cells(count, 10) = ListView1.Items.Item(i).SubItems(9).Text()
                Catch ex As Exception
                    xlsheet.Cells(count, 10) = ""
                End Try
            End If
            count = count + 1
        Next i
        xlapp.Visible = True
        Try
            ' HH is the 24-hour clock, so 14:05:09 is written as 14_05_09. Any save error is
            ' ignored, and the workbook is already visible by then.
            xlbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Mat_Pur_" & Format(DateTime.Now(), "dd_MM_yyyy HH_mm_ss"))
        Catch ex As Exception
        End Try
        ' Excel stays open and visible for the user after these references are passed to
        ' releaseObject.
        releaseObject(xlapp)
        releaseObject(xlbook)
        releaseObject(xlsheet)
    End Function


    Private Sub Material_Purchase_and_Issue_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadname()
    End Sub


    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Label3 moves back and forth using movingback as the direction flag. Starting from Left 0 it goes
    ''' 10, 20, 30, 40; the step to 50 sets movingback and moves back to 40 in the same call, then 30
    ''' down to 0, where movingback is cleared.
    ''' </summary>
    Function move_progress()
        If movingback = True Then
            movingback = True
        Else
            Label3.Left = Label3.Left + 10
            Label3.BackColor = Color.PaleVioletRed
            If Label3.Left > 40 Then
                movingback = True
            End If
        End If
        If movingback = True Then
            If Label3.Left < 10 Then
                movingback = False
            Else
                Label3.Left = Label3.Left - 10
                Label3.BackColor = Color.Aqua
                movingback = True
            End If
        End If
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    ''' <summary>
    ''' Changing RadioButton3 reloads both the item list and the name list.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        loddataitem()
        loadname()
    End Sub
End Class
