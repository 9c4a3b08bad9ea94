Imports MySql.Data.MySqlClient

''' <summary>
''' Prints one buyer order sheet (ordersheet header, buyer and sheetdetails lines) to the
''' OrderSheet.xls template and saves it under Common Files\XL_report.
''' </summary>
Public Class printOrderSheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are created in their declarations with fixed positions. The constructor only
    ''' sizes the form and adds them, so a new control needs both an initializer here and a place in
    ''' the AddRange list.
    ''' </summary>
    Friend WithEvents Label1 As New Label With {.Text = "Order No", .Location = New Point(20, 24), .AutoSize = True}
    Friend WithEvents cmbosno As New ComboBox With {.Location = New Point(100, 20), .Size = New Size(180, 24)}
    Friend WithEvents Button1 As New Button With {.Text = "&Print", .Location = New Point(100, 60), .Size = New Size(85, 30)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(195, 60), .Size = New Size(85, 30)}

    Public Sub New()
        Me.Text = "Buyer Order Print"
        Me.ClientSize = New Size(310, 110)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {Label1, cmbosno, Button1, Button2})
    End Sub

    Private Sub printOrderSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the order list from ordersheet, one entry per order number. The reader is closed
        ' before the load ends because the shared connection can serve only one open reader at a
        ' time.
        Dim cmd As New MySqlCommand("select distinct(osno) from ordersheet order by osno", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            cmbosno.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The combo text is used as typed, so an order number that is not in the list still works
        ' if it exists. When no header row matches, the method leaves before Excel is started.
        Dim cmd As New MySqlCommand("select * from ordersheet where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        If Not dr.Read Then
            dr.Close()
            MsgBox("Please Select Order No", MsgBoxStyle.Exclamation, "Order No")
            Exit Sub
        End If
        Dim oXl As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook = oXl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\OrderSheet.xls")
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oWB.Worksheets("sheet1")
        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(2, 1) = CompanyAddress1
        ' A leading apostrophe makes Excel store the cell as text instead of converting it to a
        ' number.
        oSheet.Cells(4, 2) = "'" & dr.GetString(0)
        oSheet.Cells(4, 4) = "'" & dr.GetString(6)
        ' The buyer code is kept in a variable because the reader is closed before the buyer query
        ' runs on the same connection.
        Dim buyercode As String = dr.GetString(2)
        oSheet.Cells(5, 2) = dr.GetString(1)
        oSheet.Cells(5, 4) = dr.GetString(9)
        oSheet.Cells(5, 6) = dr.GetString(3)
        dr.Close()
        cmd = New MySqlCommand("select bname from buyer where bcode=@bcode", con)
        cmd.Parameters.AddWithValue("@bcode", buyercode)
        dr = cmd.ExecuteReader
        ' With no matching buyer row the cell holds the code alone. Otherwise the code and the
        ' name are joined by one space.
        oSheet.Cells(4, 6) = buyercode & If(dr.Read, " " & dr.GetString(0), "")
        dr.Close()
        ' Lines from row 8, under the template's headings in row 7.
        Dim row As Integer = 8
        cmd = New MySqlCommand("select * from sheetdetails where osno=@osno order by tno", con)
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            oSheet.Cells(row, 1) = dr.GetString(8)
            oSheet.Cells(row, 2) = dr.GetString(14)
            oSheet.Cells(row, 3) = "'" & dr.GetString(2)
            oSheet.Cells(row, 4) = dr.GetString(4)
            oSheet.Cells(row, 5) = dr.GetString(1)
            oSheet.Cells(row, 6) = dr.GetString(3)
            oSheet.Cells(row, 7) = dr.GetString(5)
            oSheet.Cells(row, 8) = dr.GetString(15)
            oSheet.Cells(row, 9) = dr.GetString(9) & "-" & dr.GetString(10)
            oSheet.Cells(row, 10) = dr.GetString(6)
            row = row + 1
        End While
        dr.Close()
        ' Excel is shown and left open for the user. The workbook and the Excel objects are not
        ' closed or released here.
        oXl.Application.Visible = True
        ' The name holds the order number and the time down to the second without leading zeros,
        ' so 9:03:07 gives 9_3_7. Exports made in different seconds therefore do not share a name.
        oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\OrderSheet_" & cmbosno.Text & "_" & Format(Date.Now, "d_M_yyyy_H_m_s"), _
            AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
