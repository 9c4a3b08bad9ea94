''' <summary>
''' Gate pass of a material issue: the issuedmaterial lines of one G.P. No (challan), shown and printed
''' on the issue template (issuematerial.xls) as Issuematerial2 prints an issue. Opens on the newest
''' G.P. No.
''' </summary>
Public Class Gatepass2
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbgpno As New ComboBox
    Friend WithEvents btnshow As New Button With {.Text = "&Show"}
    Friend WithEvents btnprint As New Button With {.Text = "&Print"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}
    Friend WithEvents ListView1 As New ListView

    Public Sub New()
        Lay(Me, "Gate Pass", New String() {"G.P. No"}, New Control() {cmbgpno}, New Button() {btnshow, btnprint, btnclose},
            ListView1, New String() {"I.D", "Slip No", "Date", "Material", "Sub Material", "Quantity", "Shade"})
    End Sub

    Private Sub Gatepass2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Multiplying by 1 sorts numeric G.P. numbers by value, e.g. 12 before 9, with the text
        ' order as tie-break. Newest first puts the highest number at index 0.
        FillCombo(cmbgpno, "select distinct(challan) from issuedmaterial order by challan * 1 desc, challan desc")
        ' Selecting index 0 raises SelectedIndexChanged, which shows that G.P. No at once.
        If cmbgpno.Items.Count > 0 Then cmbgpno.SelectedIndex = 0
    End Sub

    Private Sub cmbgpno_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbgpno.SelectedIndexChanged
        btnshow_Click(Nothing, Nothing)
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnshow.Click
        ' Lines come in sno order, and the column order here fixes the subitem indexes
        ' btnprint_Click reads.
        FillView(ListView1, "select id,slipno,dat,material,submaterial,quantity,remarks from issuedmaterial where challan=@p0 order by sno", cmbgpno.Text)
    End Sub

    Private Sub btnprint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnprint.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("Please Select G.P. No and Show", MsgBoxStyle.Information, "Selection")
            Exit Sub
        End If
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim Excelbk = oExcel.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\issuematerial.xls")
        Dim excelsheet As Microsoft.Office.Interop.Excel.Worksheet = Excelbk.Worksheets("sheet1")
        Dim row As Integer = 10
        Dim tot As Decimal = 0
        excelsheet.Cells(1, 2) = CompanyNam
        excelsheet.Cells(2, 2) = CompanyAddress1
        ' The header takes the I.D and slip no of the first line only.
        excelsheet.Cells(5, 3) = ListView1.Items(0).Text
        excelsheet.Cells(6, 3) = ListView1.Items(0).SubItems(1).Text
        excelsheet.Cells(5, 6) = "G.P. No " & cmbgpno.Text
        For Each it As ListViewItem In ListView1.Items
            ' The sheet column equals the subitem index, so columns 2 to 6 get Date, Material, Sub
            ' Material, Quantity and Shade from row 10 down.
            For c As Integer = 2 To 6
                excelsheet.Cells(row, c) = it.SubItems(c).Text
            Next
            ' Quantity is summed with Val, so a non-numeric quantity adds 0.
            tot += Val(it.SubItems(5).Text)
            row += 1
        Next
        ' The total sits one blank row below the lines, e.g. three lines fill rows 10 to 12 and
        ' the total goes on row 14.
        excelsheet.Cells(row + 1, 3) = "Total"
        excelsheet.Cells(row + 1, 5) = tot
        oExcel.Visible = True
        ' The workbook is shown and then saved under a new name made from the G.P. No and the
        ' current time, so the template file on disk is left as it was.
        Excelbk.SaveAs(Application.StartupPath + "\Common Files\XL_Report\GatePass_" & cmbgpno.Text & "_" & Format(Date.Now, "d_M_yyyy H_m"))
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
