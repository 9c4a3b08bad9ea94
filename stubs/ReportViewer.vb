' Stand-in for the report viewer control (Microsoft.Reporting.WinForms), which cannot be had here.
' Written from the program's own calls. No report layout is read: RefreshReport shows the rows of
' each data source in a plain DataGridView inside the viewer.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport()

        ' Shows one grid per data source that has a value.
        Public Sub RefreshReport()
            Clear()
            For Each source As ReportDataSource In LocalReport.DataSources
                If source.Value Is Nothing Then Continue For
                Dim grid As New DataGridView()
                grid.Name = source.Name
                grid.Dock = If(Controls.Count = 0, DockStyle.Fill, DockStyle.Top)
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.BindingContext = New BindingContext()
                grid.DataSource = source.Value
                Controls.Add(grid)
            Next
        End Sub

        ' Takes the shown report away.
        Public Sub Clear()
            While Controls.Count > 0
                Dim c As Control = Controls(0)
                Controls.Remove(c)
                c.Dispose()
            End While
        End Sub
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)()
        Public Property ReportEmbeddedResource As String
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        ' A BindingSource, a list or a DataTable.
        Public Property Value As Object
    End Class

End Namespace
