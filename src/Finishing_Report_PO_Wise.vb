''' <summary>
''' Finishing status of an order (PO): per finishing type, how many of its carpets were issued,
''' received back and are still with finishers.
''' </summary>
Public Class Finishing_Report_PO_Wise
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbOrder As New ComboBox With {.Location = New Point(70, 12), .Width = 160}
    Friend WithEvents btnShow As New Button With {.Location = New Point(250, 10), .Text = "&Show"}
    Friend WithEvents ListView1 As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Finishing Status PO Wise"
        Me.ClientSize = New Size(600, 400)
        Me.StartPosition = FormStartPosition.CenterScreen
        For Each c In New String() {"Finishing Type", "Issued", "Received", "With Finisher"}
            ListView1.Columns.Add(c, 120)
        Next
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 45}
        top.Controls.Add(New Label With {.Text = "PO No", .Location = New Point(10, 15), .AutoSize = True})
        top.Controls.AddRange(New Control() {cmbOrder, btnShow})
        ' Adding the fill-docked list before the top panel lets the panel take its strip first.
        Me.Controls.Add(ListView1)
        Me.Controls.Add(top)
    End Sub

    Private Sub Finishing_Report_PO_Wise_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each r As DataRow In finishing_print.Rows("select distinct(osno) from ordersheet order by osno", "", "").Rows
            cmbOrder.Items.Add(r(0))
        Next
    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ListView1.Items.Clear()
        ' Both totals start at 0 and add up the per-type counts.
        Dim isu, rec As Integer
        For Each t As DataRow In finishing_print.Rows("select finishingname, tablename from finishingtype", "", "").Rows
            ' sum(instock=0) counts received pieces, because each comparison gives 1 or 0.
            ' Coalesce turns the NULL of an order with no rows into 0.
            Dim c As DataRow = finishing_print.Rows("select count(*), coalesce(sum(instock=0), 0) from finishing" & t(1) & " where osno=@a", cmbOrder.Text, "").Rows(0)
            ' Types holding none of this order's carpets are left out.
            If c(0) > 0 Then
                ' With Finisher is issued minus received, e.g. 12 issued and 9 back leaves 3.
                ListView1.Items.Add(New ListViewItem(New String() {t(0), c(0), c(1), c(0) - c(1)}))
                isu += c(0)
                rec += c(1)
            End If
        Next
        ' The total row is always added and shows zeros when no type holds the order.
        ListView1.Items.Add(New ListViewItem(New String() {"Total", isu, rec, isu - rec}))
    End Sub
End Class
