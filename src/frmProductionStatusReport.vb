''' <summary>
''' Production status (carpet bazar) report: the order lines received in a period, collected by
''' CISProductionStatusReport, one repProductionStatus row each, shown in the report viewer; optional
''' buyer and vendor filters. Opened from the main window (Carpet Bazar Report, Production Status).
''' </summary>
Public Class frmProductionStatusReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The From and To pickers give their dd/MM/yyyy text to the report query and to the report
    ''' title line.
    ''' </summary>
    Friend WithEvents Datfrom As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(50, 12), .Size = New Size(100, 24)}
    Friend WithEvents Datto As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(185, 12), .Size = New Size(100, 24)}
    Friend WithEvents cmbbuyer As New ComboBox With {.Location = New Point(340, 12), .Size = New Size(100, 24)}
    Friend WithEvents cmbvendor As New ComboBox With {.Location = New Point(500, 12), .Size = New Size(140, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(650, 10), .Size = New Size(75, 26)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(730, 10), .Size = New Size(75, 26)}
    ''' <summary>
    ''' The viewer is anchored on all four sides, so it grows and shrinks with the window.
    ''' </summary>
    Friend WithEvents ReportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer With {.Location = New Point(12, 45), .Size = New Size(960, 500), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}

    Public Sub New()
        Text = "Production Status Report"
        ClientSize = New Size(984, 557)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New Label With {.Text = "From", .Location = New Point(12, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "To", .Location = New Point(160, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Buyer", .Location = New Point(295, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Vendor", .Location = New Point(450, 15), .AutoSize = True})
        Controls.AddRange(New Control() {Datfrom, Datto, cmbbuyer, cmbvendor, btnshow, btnclose, ReportViewer1})
    End Sub

    ''' <summary>
    ''' The buyer list and the vendor list come from two separate CISProductionStatusReport objects.
    ''' Each one reads a single field through SelectField, and the values it returns become the
    ''' choices for the exact-match filters in btnshow_Click.
    ''' </summary>
    Private Sub frmProductionStatusReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim buyers As New CISProductionStatusReport
        buyers.SelectField("os.buyercode")
        cmbbuyer.Items.AddRange(buyers.FieldValueList.ToArray())
        Dim vendors As New CISProductionStatusReport
        vendors.SelectField("cr.nam")
        cmbvendor.Items.AddRange(vendors.FieldValueList.ToArray())
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        Dim status As New CISProductionStatusReport
        status.FromDate = Datfrom.Text
        status.ToDate = Datto.Text
        ' The query gets only the date range; the buyer and vendor filters are applied row by row
        ' in the loop below.
        status.SelectIssueOrderDetails("", True)
        Dim rows As New List(Of repProductionStatus)
        For i As Integer = 0 To status.Count - 1
            ' An empty combo box means no filter. With "And", both sides are always evaluated, so
            ' BuyerCode(i) is read even when the box is blank.
            If cmbbuyer.Text <> "" And status.BuyerCode(i) <> cmbbuyer.Text Then Continue For
            If cmbvendor.Text <> "" And status.VendorName(i) <> cmbvendor.Text Then Continue For
            Dim r As New repProductionStatus
            ' SerialNo counts only the rows that pass the filters, so the numbers run 1, 2, 3 with
            ' no gaps where rows were skipped.
            r.SerialNo = rows.Count + 1
            r.Department = status.Department(i)
            r.Merchant = status.Merchant(i)
            r.VendorName = status.VendorName(i)
            r.IPONo = status.IPONo(i)
            r.JobOrderNo = status.JobOrderNo(i)
            r.OrderDate = status.OrderDate(i)
            r.DeliveryDate = status.DeliveryDate(i)
            r.Sku = status.Sku(i)
            r.GrossQuality = status.GrossQuality(i)
            r.Color = status.Color(i)
            r.Size = status.Size(i)
            r.OrderQty = status.OrderQuantity(i)
            r.QtyMfdUnFinish = status.ReceiveQuantity(i)
            ' The balance is ordered minus received; for example, 10 ordered and 4 received gives
            ' 6.
            r.QtyBalUnFinish = status.OrderQuantity(i) - status.ReceiveQuantity(i)
            r.BuyerCode = status.BuyerCode(i)
            ' Val reads the leading number in the text, so text that does not start with a number
            ' becomes 0.
            r.NetQuality = Val(status.NetQuality(i))
            r.Wastage = status.Wastage(i)
            r.CompanyName = CompanyNam
            r.CompanyAddress = CompanyAddress1
            r.CurrentDate = Now
            r.ReportType = "Production Status from " & Datfrom.Text & " to " & Datto.Text
            rows.Add(r)
        Next
        ' The old data source is cleared first, so pressing Show again replaces the rows instead
        ' of adding a second source. The name repProductionStatus must match the dataset name in
        ' the report definition.
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource With {.Name = "repProductionStatus", .Value = rows})
        ReportViewer1.RefreshReport()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
