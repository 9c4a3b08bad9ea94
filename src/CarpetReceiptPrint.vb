Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

''' <summary>
''' Carpet receipt print: the recieved rows of one challan with the weaver's name, written into the
''' Print_Recieve.xls template and saved in Common Files\XL_report.
''' </summary>
Public Class CarpetReceiptPrint
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbchallan As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbchallan = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Challan No."
        Me.cmbchallan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbchallan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbchallan.Location = New System.Drawing.Point(100, 12)
        Me.cmbchallan.Size = New System.Drawing.Size(160, 21)
        Me.Button1.Location = New System.Drawing.Point(100, 45)
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.Text = "&Print"
        Me.Button2.Location = New System.Drawing.Point(185, 45)
        Me.Button2.Size = New System.Drawing.Size(75, 28)
        Me.Button2.Text = "&Close"
        Me.ClientSize = New System.Drawing.Size(275, 85)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cmbchallan, Me.Button1, Me.Button2})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "CarpetReceiptPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carpet Receipt Print"
    End Sub

    Private Sub CarpetReceiptPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The reader must be closed, as it is below, before another command runs on the same
        ' connection, because a MySQL connection allows only one open reader at a time.
        Dim cmd As New MySqlCommand("select distinct(challan) from recieved order by challan", con)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            cmbchallan.Items.Add(rd.GetString(0))
        End While
        rd.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only a blank box is refused; a typed challan that is not in the list returns no rows, so
        ' row stays at 8 and the Total line shows quantity 0 and weight 0.
        If cmbchallan.Text = "" Then
            MsgBox("Please Select Challan No.", MsgBoxStyle.Exclamation, "Challan No.")
            Exit Sub
        End If
        Dim xlApp As New Excel.Application
        ' The template itself is not overwritten, because the filled workbook is written to
        ' XL_report by SaveAs at the end.
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Recieve.xls")
        Dim xlWorkSheet As Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        xlWorkSheet.Cells(4, 1) = "Challan No.: " & cmbchallan.Text
        Dim cmd As New MySqlCommand("select r.id, c.nam, r.slipno, r.recdate, r.baleno, r.osno, r.quantity, r.recievedsiz, r.weight, r.penalty, r.remarks from recieved r left join contractor c on c.cid = r.id where r.challan = @challan", con)
        cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Dim row As Integer = 8
        Dim qty As Integer = 0
        Dim wt As Decimal = 0
        ' Rows 1 to 7 hold the company, the challan, the weaver and the column titles.
        While rd.Read
            ' These header cells are rewritten for every row, so after the loop they hold the
            ' date, weaver and slip of the last row read.
            xlWorkSheet.Cells(4, 5) = "Date: " & rd.GetString(3)
            xlWorkSheet.Cells(5, 1) = "Weaver: " & rd.GetString(0) & " " & rd.GetValue(1).ToString()
            xlWorkSheet.Cells(5, 5) = "Slip No.: " & rd.GetString(2)
            ' Select columns 4 to 10 (baleno to remarks) go to sheet columns 1 to 7; quantity (c =
            ' 6) lands in column 3 and weight (c = 8) in column 5, which is why the totals below
            ' use those columns.
            For c As Integer = 4 To 10
                xlWorkSheet.Cells(row, c - 3) = rd.GetValue(c)
            Next
            qty = qty + rd.GetInt32(6)
            wt = wt + rd.GetDecimal(8)
            row = row + 1
        End While
        rd.Close()
        xlWorkSheet.Cells(row, 1) = "Total"
        xlWorkSheet.Cells(row, 3) = qty
        xlWorkSheet.Cells(row, 5) = wt
        xlApp.Visible = True
        ' The file name is the current time down to the second, so prints made in different
        ' seconds never overwrite each other.
        xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Recieve_" & Format(Now, "d_M_yyyy_H_m_s"))
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
