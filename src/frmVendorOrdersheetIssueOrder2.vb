''' <summary>
''' Preview of a weaving job slip: the order sheet rows and the material requirement rows that
''' Issueorder2 puts in the two binding sources.
''' </summary>
Public Class frmVendorOrdersheetIssueOrder2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents repVendorOrderSheetBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents repMaterialRequirementBindingSource As System.Windows.Forms.BindingSource

    ''' <summary>
    ''' Each ReportDataSource points at a binding source rather than at a fixed list, so at every
    ''' refresh the report reads whatever the binding source currently holds. The names
    ''' repVendorOrderSheet and repMaterialRequirement must match the datasets in the report
    ''' definition.
    ''' </summary>
    Public Sub New()
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.components = New System.ComponentModel.Container()
        Me.repVendorOrderSheetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repMaterialRequirementBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        ' Layout is suspended while the viewer is added and then resumed without forcing an
        ' immediate layout pass.
        Me.SuspendLayout()
        ReportDataSource1.Name = "repVendorOrderSheet"
        ReportDataSource1.Value = Me.repVendorOrderSheetBindingSource
        ReportDataSource2.Name = "repMaterialRequirement"
        ReportDataSource2.Value = Me.repMaterialRequirementBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "frmVendorOrdersheetIssueOrder2"
        Me.Text = "Vendor Order Sheet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' The two binding sources were created with the components container, so disposing the
    ''' container disposes them too.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' The caller sets the rows of a new slip, also while this window is open.
    Private Sub BindingSource_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repVendorOrderSheetBindingSource.DataSourceChanged, repMaterialRequirementBindingSource.DataSourceChanged
        ' One handler serves both binding sources, so a caller that replaces both data sources
        ' triggers two refreshes.
        ReportViewer1.RefreshReport()
    End Sub
End Class
