''' <summary>
''' Finishing issue / receive report of a finishing type between two dates, for one finisher or
''' all: the carpets issued or received in the period, with totals of issued, received and the
''' amount of the received ones (length/area x rate).
''' </summary>
Public Class iss_rec_report
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbType As New ComboBox With {.Location = New Point(60, 12), .Width = 150}
    Friend WithEvents cmbId As New ComboBox With {.Location = New Point(250, 12), .Width = 130}
    Friend WithEvents Datfrom As New DateTimePicker With {.Location = New Point(440, 12), .Width = 110, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend WithEvents Datto As New DateTimePicker With {.Location = New Point(590, 12), .Width = 110, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend WithEvents btnShow As New Button With {.Location = New Point(720, 10), .Text = "&Show"}
    Friend WithEvents lblTotal As New Label With {.Location = New Point(810, 15), .AutoSize = True}
    Friend WithEvents ListView1 As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Finishing Issue / Receive Report"
        Me.ClientSize = New Size(1100, 500)
        Me.StartPosition = FormStartPosition.CenterScreen
        For Each c In New String() {"Carpet No", "OSNO", "Finisher Id", "Challan", "Issue Date", "Rec.Date", "Size", "Length/Area", "Rate", "Penalty", "Amount"}
            ListView1.Columns.Add(c, 90)
        Next
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 45}
        top.Controls.Add(New Label With {.Text = "Type", .Location = New Point(10, 15), .AutoSize = True})
        top.Controls.Add(New Label With {.Text = "Id", .Location = New Point(225, 15), .AutoSize = True})
        top.Controls.Add(New Label With {.Text = "From", .Location = New Point(395, 15), .AutoSize = True})
        top.Controls.Add(New Label With {.Text = "To", .Location = New Point(565, 15), .AutoSize = True})
        top.Controls.AddRange(New Control() {cmbType, cmbId, Datfrom, Datto, btnShow, lblTotal})
        Me.Controls.Add(ListView1)
        Me.Controls.Add(top)
    End Sub

    ''' <summary>
    ''' Both lists are filled through finishing_print.Rows, with the two extra arguments left empty.
    ''' </summary>
    Private Sub iss_rec_report_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each r As DataRow In finishing_print.Rows("select finishingname from finishingtype", "", "").Rows
            cmbType.Items.Add(r(0))
        Next
        For Each r As DataRow In finishing_print.Rows("select distinct(fid) from finisher", "", "").Rows
            cmbId.Items.Add(r(0))
        Next
    End Sub

    ''' <summary>
    ''' The date "---" and an empty date both count as no date. Otherwise the date must pass
    ''' CheckGreaterMonth with From as the first argument and then with To as the second.
    ''' </summary>
    Function InPeriod(ByVal d As String) As Boolean
        Return d <> "---" AndAlso d <> "" AndAlso CheckGreaterMonth(Datfrom.Text, d) AndAlso CheckGreaterMonth(d, Datto.Text)
    End Function

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ListView1.Items.Clear()
        ' TableOf returns empty when no table is known for the chosen type, so the list stays
        ' empty and the method stops.
        If finishing_print.TableOf(cmbType.Text) = "" Then
            MsgBox("Please Select Finishing Type", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim isu, rec As Integer, amount As Double
        ' The table name is joined into the SQL text, while the finisher id is bound to @a. Rows
        ' are sorted by challan and then by bale number.
        Dim q As String = "select * from " & finishing_print.TableOf(cmbType.Text) & " where id=@a or @a='' order by challan, baleno"
        For Each r As DataRow In finishing_print.Rows(q, cmbId.Text, "").Rows
            ' A carpet is listed when its issue date or its receive date falls in the period.
            If InPeriod(r("issuedat")) Or InPeriod(r("rdat")) Then
                Dim amt As Double = 0
                ' The issue and receive counts are kept separately, so a carpet both issued and
                ' received in the period adds to both.
                If InPeriod(r("issuedat")) Then isu += 1
                If InPeriod(r("rdat")) Then
                    rec += 1
                    ' Only carpets received in the period get an amount; for example, a
                    ' length/area of 12.5 at a rate of 40 gives 500.
                    amt = Val(r("len2")) * Val(r("rate1"))
                    amount += amt
                End If
                ' Rows that were only issued in the period show 0.00 in the Amount column.
                ListView1.Items.Add(New ListViewItem(New String() {r("baleno"), r("osno"), r("id"), r("challan"), r("issuedat"), r("rdat"), r("len1"), r("len2"), r("rate1"), r("penalty"), Format(amt, "0.00")}))
            End If
        Next
        lblTotal.Text = "Isu. " & isu & "   Rec. " & rec & "   Amount " & Format(amount, "0.00")
    End Sub
End Class
