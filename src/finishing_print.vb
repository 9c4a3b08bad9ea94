Imports MySql.Data.MySqlClient
''' <summary>
''' Finishing challan print: the carpets issued to a finisher under one challan of a finishing
''' type, written to Excel from the finishingchallan.xls template.
''' </summary>
Public Class finishing_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The five controls are built in their declarations with fixed positions and are put on the
    ''' form by the constructor. WithEvents lets the Handles clauses below attach to them.
    ''' </summary>
    Friend WithEvents cmbType As New ComboBox With {.Location = New Point(110, 20), .Width = 180}
    Friend WithEvents cmbId As New ComboBox With {.Location = New Point(110, 55), .Width = 180}
    Friend WithEvents cmbChallan As New ComboBox With {.Location = New Point(110, 90), .Width = 180}
    Friend WithEvents btnPrint As New Button With {.Location = New Point(110, 130), .Text = "&Print"}
    Friend WithEvents btnClose As New Button With {.Location = New Point(215, 130), .Text = "&Close"}

    ''' <summary>
    ''' Lays the form out in code: three caption labels beside the three pickers, with the print and
    ''' close buttons underneath.
    ''' </summary>
    Public Sub New()
        Me.Text = "Finishing Challan Print"
        Me.ClientSize = New Size(320, 180)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.Add(New Label With {.Text = "Type", .Location = New Point(20, 23), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Finisher Id", .Location = New Point(20, 58), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Challan No", .Location = New Point(20, 93), .AutoSize = True})
        Me.Controls.AddRange(New Control() {cmbType, cmbId, cmbChallan, btnPrint, btnClose})
    End Sub

    Private Sub finishing_print_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each r As DataRow In Rows("select finishingname from finishingtype", "", "").Rows
            cmbType.Items.Add(r(0))
        Next
        For Each r As DataRow In Rows("select distinct(fid) from finisher", "", "").Rows
            cmbId.Items.Add(r(0))
        Next
    End Sub

    ''' <summary>Runs a query on con with @a and @b and returns its rows.</summary>
    Shared Function Rows(ByVal q As String, ByVal a As String, ByVal b As String) As DataTable
        ' Every call binds @a and @b, even when the query text uses neither, so callers pass ""
        ' for any unused slot.
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@a", a)
        cmd.Parameters.AddWithValue("@b", b)
        Dim t As New DataTable
        ' The rows are copied into a DataTable, so callers work with an in-memory table rather
        ' than a live reader.
        t.Load(cmd.ExecuteReader())
        Return t
    End Function

    ''' <summary>"finishing" & the type's tablename (finishingtype), or "" for an unknown type.</summary>
    Shared Function TableOf(ByVal typ As String) As String
        Dim t As DataTable = Rows("select tablename from finishingtype where finishingname=@a", typ, "")
        ' Example: a type whose tablename is "wash" maps to "finishingwash". An unknown type
        ' yields "", which callers treat as no table.
        Return If(t.Rows.Count = 0, "", "finishing" & t.Rows(0)(0).ToString())
    End Function

    ''' <summary>Fills box with the challan numbers of the type issued to the finisher.</summary>
    Shared Sub loadChallan(ByVal typ As String, ByVal fid As String, ByVal box As ComboBox)
        box.Items.Clear()
        box.Text = ""
        ' An unknown or blank type leaves the box empty and runs no query.
        If TableOf(typ) = "" Then Exit Sub
        ' The table name comes from finishingtype and is concatenated because a table cannot be a
        ' parameter. The finisher id goes in as @a, and the challans are listed in sorted order.
        For Each r As DataRow In Rows("select distinct(challan) from " & TableOf(typ) & " where id=@a order by challan", fid, "").Rows
            box.Items.Add(r(0).ToString())
        Next
    End Sub

    ''' <summary>
    ''' Writes the challan (finisher, type, date, one line per carpet with its stock details,
    ''' length/area, rate and amount, then the totals) and saves it in XL_Report.
    ''' </summary>
    Shared Function printChallan(ByVal typ As String, ByVal fid As String, ByVal challan As String) As Boolean
        Try
            Dim tn As String = TableOf(typ)
            ' Each row issued to the finisher on that challan becomes one printed line. An empty
            ' result stops here, before Excel is started.
            Dim lines As DataTable = Rows("select * from " & tn & " where id=@a and challan=@b", fid, challan)
            If lines.Rows.Count = 0 Then
                MsgBox("No Carpet Issued On This Challan", MsgBoxStyle.Information, "Challan")
                Return False
            End If
            ' Finisher name and address are optional. If the id has no finisher row, cell (4,3)
            ' keeps whatever the template holds.
            Dim fin As DataTable = Rows("select nam, street, city from finisher where fid=@a", fid, "")
            Dim xl As New Microsoft.Office.Interop.Excel.Application
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = xl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\finishingchallan.xls")
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets("sheet1")
            ws.Cells(1, 1) = CompanyNam
            ws.Cells(2, 1) = CompanyAddress1
            ws.Cells(4, 2) = fid
            If fin.Rows.Count > 0 Then ws.Cells(4, 3) = fin.Rows(0)(0) & " " & fin.Rows(0)(1) & " " & fin.Rows(0)(2)
            ws.Cells(5, 2) = typ
            ws.Cells(5, 5) = challan
            ' The issue date is taken from the first line only.
            ws.Cells(5, 7) = lines.Rows(0)("issuedat")
            ' Carpet lines start at row 8, so the serial number row - 7 counts from 1. Area and
            ' amount start at zero and accumulate over the lines.
            Dim row As Integer = 8, area, amount As Double
            For Each l As DataRow In lines.Rows
                ' Quality, design and colour are looked up by bale in rawstock and then
                ' finishedstock. Only the first row is used, so a bale found in both shows its
                ' rawstock details, and a bale found in neither leaves columns 4 to 6 blank.
                Dim st As DataTable = Rows("select quality, design, color from rawstock where baleno=@a union all select quality, design, color from finishedstock where baleno=@a", l("baleno"), "")
                ws.Cells(row, 1) = row - 7
                ws.Cells(row, 2) = l("baleno")
                ws.Cells(row, 3) = l("osno")
                If st.Rows.Count > 0 Then
                    ws.Cells(row, 4) = st.Rows(0)(0)
                    ws.Cells(row, 5) = st.Rows(0)(1)
                    ws.Cells(row, 6) = st.Rows(0)(2)
                End If
                ws.Cells(row, 7) = l("len1")
                ws.Cells(row, 8) = l("len2")
                ws.Cells(row, 9) = l("rate1")
                ' The amount is len2 times rate1, and Val turns text that does not start with a
                ' number into 0. Example: len2 12.5 and rate1 40 give 500.00.
                ws.Cells(row, 10) = Format(Val(l("len2")) * Val(l("rate1")), "0.00")
                ' The area total sums len2, the same column used for the amount, not len1.
                area += Val(l("len2"))
                amount += Val(l("len2")) * Val(l("rate1"))
                row += 1
            Next
            ' The totals go one row below the last carpet, leaving a blank row between them.
            ' Column 3 holds the carpet count.
            ws.Cells(row + 1, 2) = "Total"
            ws.Cells(row + 1, 3) = lines.Rows.Count
            ws.Cells(row + 1, 8) = Format(area, "0.00")
            ws.Cells(row + 1, 10) = Format(amount, "0.00")
            ' Excel is made visible before saving, so the user sees the filled sheet.
            xl.Visible = True
            ' The file name includes the challan number and the current time, so each print is
            ' saved as a separate file.
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\finishing_challan_" & challan & "_" & Format(Now, "d_M_yyyy H_m_s"))
            Return True
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Changing either the type or the finisher clears the challan list and refills it for the
    ''' current pair.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbType.SelectedIndexChanged, cmbId.SelectedIndexChanged
        loadChallan(cmbType.Text, cmbId.Text, cmbChallan)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' The challan text is passed exactly as typed, so a challan not in the list is still
        ' tried. If it has no rows, the "No Carpet" message appears.
        printChallan(cmbType.Text, cmbId.Text, cmbChallan.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
