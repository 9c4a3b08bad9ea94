''' <summary>
''' Order-wise finishing report: every carpet of an order issued for finishing, with its type,
''' finisher, challan, issue and receive dates; totals of issued, received and balance.
''' </summary>
Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbOrder As New ComboBox With {.Location = New Point(70, 12), .Width = 160}
    Friend WithEvents btnShow As New Button With {.Location = New Point(250, 10), .Text = "&Show"}
    Friend WithEvents lblTotal As New Label With {.Location = New Point(350, 15), .AutoSize = True}
    Friend WithEvents ListView1 As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Order Wise Finishing Issue / Receive"
        Me.ClientSize = New Size(1000, 500)
        Me.StartPosition = FormStartPosition.CenterScreen
        For Each c In New String() {"Type", "Carpet No", "Finisher Id", "Challan", "Issue Date", "Size", "Length/Area", "Rec.Date", "Penalty", "Status"}
            ListView1.Columns.Add(c, 95)
        Next
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 45}
        top.Controls.Add(New Label With {.Text = "Order No", .Location = New Point(10, 15), .AutoSize = True})
        top.Controls.AddRange(New Control() {cmbOrder, btnShow, lblTotal})
        ' Fill is added before the Top panel on purpose: WinForms docks the last-added control
        ' first, so the panel takes the top 45 pixels and the list fills what remains.
        Me.Controls.Add(ListView1)
        Me.Controls.Add(top)
    End Sub

    Private Sub OrderIssRecReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each r As DataRow In finishing_print.Rows("select distinct(osno) from ordersheet order by osno", "", "").Rows
            cmbOrder.Items.Add(r(0))
        Next
    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ' Clearing first, with rec back at 0, keeps a repeated Show from stacking rows or
        ' inflating the totals.
        ListView1.Items.Clear()
        Dim rec As Integer = 0
        ' Column 1 of each finishingtype row is a table suffix, so every finishing table's rows
        ' for the chosen order are appended one after another, with the type name in the first
        ' column.
        For Each t As DataRow In finishing_print.Rows("select finishingname, tablename from finishingtype", "", "").Rows
            For Each r As DataRow In finishing_print.Rows("select * from finishing" & t(1) & " where osno=@a order by baleno", cmbOrder.Text, "").Rows
                ' Only an instock of exactly 1 counts as still with the finisher; any other value
                ' is counted as received.
                Dim status As String = If(r("instock") = 1, "With Finisher", "Received")
                If r("instock") <> 1 Then rec += 1
                ListView1.Items.Add(New ListViewItem(New String() {t(0), r("baleno"), r("id"), r("challan"), r("issuedat"), r("len1"), r("len2"), r("rdat"), r("penalty"), status}))
            Next
        Next
        ' The balance is issued minus received, e.g. 10 rows with 4 received show Bal. 6.
        lblTotal.Text = "Isu. " & ListView1.Items.Count & "   Rec. " & rec & "   Bal. " & (ListView1.Items.Count - rec)
    End Sub
End Class
