Imports MySql.Data.MySqlClient
''' <summary>
''' Design-wise print. prntdgn = 1: the pieces of job slip IsuslipNo by design (Issueorder2);
''' prntdgn = 11: the finished stock by design, for the order / quality / design / colour / size
''' in cmbosn, cmbqlt, cmbdsgn, cmbcolr, cmbssiz (blank = all) (StockDetails).
''' </summary>
Public Class DesignWisePrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The slip number is read only when prntdgn is 1, so the caller must set it before the form
    ''' loads.
    ''' </summary>
    Public IsuslipNo As String
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer

    Public Sub New()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "DesignWisePrint"
        Me.Text = "Design Wise"
    End Sub

    Private Sub DesignWisePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As MySqlCommand
        ' Any prntdgn other than 1 takes the finished stock branch, not only 11.
        If prntdgn = 1 Then
            ' Issue rows are matched to their details on id, osno and slipno, and on wf against
            ' tno. Quantities are then summed for each design, quality, colour and size, where
            ' paymode supplies the size.
            cmd = New MySqlCommand("select d.ph as Design, d.quality as Quality, d.wp as Colour, o.paymode as Size, sum(o.quantity) as Pcs from issueorder o, isudetails d where o.slipno=@slipno and d.id=o.id and d.osno=o.osno and d.slipno=o.slipno and d.wf=o.tno group by d.ph, d.quality, d.wp, o.paymode order by d.ph", con)
            cmd.Parameters.AddWithValue("@slipno", IsuslipNo)
            Me.Text = "Design Wise : Slip No " & IsuslipNo
        Else
            ' Each filter of the form (col=@p or @p='') is switched off when its value is empty.
            ' For example, with everything blank except design, every in-stock row of that design
            ' is grouped. Rows with instock of zero or less are left out.
            cmd = New MySqlCommand("select design as Design, quality as Quality, color as Colour, siz as Size, sum(instock) as Pcs from finishedstock where instock > 0 and (osno=@osno or @osno='') and (quality=@quality or @quality='') and (design=@design or @design='') and (color=@color or @color='') and (siz=@siz or @siz='') group by design, quality, color, siz order by design", con)
            cmd.Parameters.AddWithValue("@osno", cmbosn)
            cmd.Parameters.AddWithValue("@quality", cmbqlt)
            cmd.Parameters.AddWithValue("@design", cmbdsgn)
            cmd.Parameters.AddWithValue("@color", cmbcolr)
            cmd.Parameters.AddWithValue("@siz", cmbssiz)
        End If
        Dim t As New DataTable("DesignWisePrint")
        t.Load(cmd.ExecuteReader())
        Dim rds As New Microsoft.Reporting.WinForms.ReportDataSource()
        ' LocalReport binds data sources by name, so this name must match the dataset name in the
        ' report definition.
        rds.Name = "DesignWisePrint"
        rds.Value = t
        ' The data source is added once for each Load of this instance before the report is
        ' refreshed.
        ReportViewer1.LocalReport.DataSources.Add(rds)
        ReportViewer1.RefreshReport()
    End Sub
End Class
