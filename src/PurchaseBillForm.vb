Imports MySql.Data.MySqlClient
''' <summary>
''' Carpet purchase bill: the carpets of one purchase challan with area, rate, amount, penalty and
''' net, and a total line, shown in the report viewer under the party and its address. Opened from
''' Purchasecarpet (Pur. Bill) and the main window (Carpet Purchase Bill).
''' </summary>
Public Class PurchaseBillForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The typed or picked text is sent unchanged as the challan parameter in btnshow_Click, so a
    ''' challan that is not in the list can still be shown, and it simply gives an empty bill.
    ''' </summary>
    Friend WithEvents cmbchallan As New ComboBox With {.Location = New Point(85, 12), .Size = New Size(120, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(215, 10), .Size = New Size(75, 26)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(295, 10), .Size = New Size(75, 26)}
    Friend WithEvents lblparty As New Label With {.Location = New Point(380, 15), .AutoSize = True}
    Friend WithEvents ReportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer With {.Location = New Point(12, 45), .Size = New Size(860, 400), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}

    Public Sub New()
        Text = "Carpet Purchase Bill"
        ClientSize = New Size(884, 457)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New Label With {.Text = "Challan No", .Location = New Point(12, 15), .AutoSize = True})
        Controls.AddRange(New Control() {cmbchallan, btnshow, btnclose, lblparty, ReportViewer1})
    End Sub

    Private Sub PurchaseBillForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists every challan in purchase once, in order. The reader is closed before Show can run
        ' its own command on con.
        Dim rd As MySqlDataReader = New MySqlCommand("select distinct(challan) from purchase order by challan", con).ExecuteReader()
        While rd.Read()
            cmbchallan.Items.Add(rd.GetString(0))
        End While
        rd.Close()
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        Dim bill As New DataTable("PurchaseBill")
        ' The first header is the current value of CarpetName. The columns are untyped, so the
        ' Decimal values added later are stored as text.
        For Each c As String In {CarpetName, "Quality", "Design", "Size", "Color", "Area", "Rate", "Amount", "Penalty", "Net"}
            bill.Columns.Add(c)
        Next
        ' These are locals, so each click starts the running totals again from zero.
        Dim area, amount, penalty, net As Decimal
        Dim cmd As New MySqlCommand("select * from purchase where challan=@challan", con)
        cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            Dim unit As String = rd.GetString(10)
            If unit = "M" Then
                calculateArea(rd.GetString(7), "Meter")
            ElseIf unit = "F" Then
                calculateArea(rd.GetString(7), "Feet")
            ElseIf unit = "Y" Then
                calculateArea(rd.GetString(7), "Yard")
            ElseIf unit = "I" Then
                calculateArea(rd.GetString(7), "Inch")
            Else
                calculateArea(rd.GetString(7), "Piece")
            End If
            ' Format returns text, which converts back to Decimal. Area is rounded to four places
            ' and amount to two. For example, area 2.3457 at rate 120 gives 281.484, shown as
            ' 281.48.
            Dim a As Decimal = Format(cAREA, "0.0000")
            Dim amt As Decimal = Format(a * rd.GetDecimal(9), "0.00")
            ' The values must follow the column order above. Net is amount minus the penalty in
            ' column 11, so 281.48 minus 30 gives 251.48.
            bill.Rows.Add(rd.GetString(3), rd.GetString(5), rd.GetString(6), rd.GetString(7), rd.GetString(8), a, rd.GetString(9), amt, rd.GetString(11), amt - rd.GetDecimal(11))
            area += a
            amount += amt
            penalty += rd.GetDecimal(11)
            net += amt - rd.GetDecimal(11)
            ' This is set for every row, so the label shows columns 4, 13 and 1 of the last row
            ' read.
            lblparty.Text = rd.GetString(4) & "  " & rd.GetString(13) & "  " & rd.GetString(1)
        End While
        rd.Close()
        ' The total line is added even when no row matched, and it then shows zeros.
        bill.Rows.Add("Total", "", "", "", "", area, "", amount, penalty, net)
        ' The sources are cleared first, so repeated clicks leave one source named PurchaseBill.
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource With {.Name = "PurchaseBill", .Value = bill})
        ReportViewer1.RefreshReport()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
