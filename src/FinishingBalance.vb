''' <summary>
''' Finishing balance: the carpets still with finishers (instock = 1 in the finishing tables),
''' for one finishing type or all, and for one finisher or all.
''' </summary>
Public Class FinishingBalance
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbType As New ComboBox With {.Location = New Point(60, 12), .Width = 160}
    Friend WithEvents cmbId As New ComboBox With {.Location = New Point(300, 12), .Width = 160}
    Friend WithEvents btnShow As New Button With {.Location = New Point(480, 10), .Text = "&Show"}
    Friend WithEvents lblTotal As New Label With {.Location = New Point(580, 15), .AutoSize = True}
    Friend WithEvents ListView1 As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Finishing Balance"
        Me.ClientSize = New Size(900, 500)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The column order matches the values each row adds in btnShow_Click.
        For Each c In New String() {"Type", "Finisher Id", "Carpet No", "OSNO", "Issue Date", "Challan", "Due Date", "Size"}
            ListView1.Columns.Add(c, 100)
        Next
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 45}
        top.Controls.Add(New Label With {.Text = "Type", .Location = New Point(10, 15), .AutoSize = True})
        top.Controls.Add(New Label With {.Text = "Id", .Location = New Point(270, 15), .AutoSize = True})
        top.Controls.AddRange(New Control() {cmbType, cmbId, btnShow, lblTotal})
        ' The fill-docked list is added before the top panel, so the panel claims its strip first
        ' and the list fills only the space below it.
        Me.Controls.Add(ListView1)
        Me.Controls.Add(top)
    End Sub

    Private Sub FinishingBalance_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The Type box lists every finishing type name and the Id box every finisher id. Either
        ' may be left empty to mean all.
        For Each r As DataRow In finishing_print.Rows("select finishingname from finishingtype", "", "").Rows
            cmbType.Items.Add(r(0))
        Next
        For Each r As DataRow In finishing_print.Rows("select distinct(fid) from finisher", "", "").Rows
            cmbId.Items.Add(r(0))
        Next
    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ListView1.Items.Clear()
        ' An empty Type box matches every type through @a=''. A name not in finishingtype matches
        ' none, and the list stays empty.
        For Each t As DataRow In finishing_print.Rows("select finishingname, tablename from finishingtype where finishingname=@a or @a=''", cmbType.Text, "").Rows
            ' Each type's carpets sit in the table named finishing plus its table number, e.g.
            ' number 3 reads finishing3. Only rows with instock=1 count, and an empty Id box again
            ' takes all finishers.
            Dim q As String = "select * from finishing" & t(1) & " where instock=1 and (id=@a or @a='') order by id, baleno"
            For Each r As DataRow In finishing_print.Rows(q, cmbId.Text, "").Rows
                ListView1.Items.Add(New ListViewItem(New String() {t(0), r("id"), r("baleno"), r("osno"), r("issuedat"), r("challan"), r("dd"), r("len1")}))
            Next
        Next
        ' The total is the count of listed pieces across all chosen types, or 0 when nothing
        ' matched.
        lblTotal.Text = "Total Pcs : " & ListView1.Items.Count
    End Sub
End Class
