Imports MySql.Data.MySqlClient

''' <summary>
''' Data transfer ("Data Trns." on Order_and_Material_Report): copies every row of a chosen
''' database table to an Excel sheet, column names in row 1, saved under Common Files\XL_report.
''' </summary>
Public Class test_db_exl
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Text = "Table", .Location = New Point(20, 24), .AutoSize = True}
    Friend WithEvents ComboBox1 As New ComboBox With {.Location = New Point(80, 20), .Size = New Size(200, 24), .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents Button1 As New Button With {.Text = "&Transfer", .Location = New Point(80, 60), .Size = New Size(95, 30)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(185, 60), .Size = New Size(95, 30)}

    Public Sub New()
        Me.Text = "Data Transfer"
        Me.ClientSize = New Size(310, 110)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {Label1, ComboBox1, Button1, Button2})
    End Sub

    Private Sub test_db_exl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists the tables of con's database, with each name in the first column; the reader is
        ' closed so con is free for other commands.
        Dim dr As MySqlDataReader = New MySqlCommand("show tables", con).ExecuteReader
        While dr.Read
            ComboBox1.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no table picked, nothing is opened; the drop-down list style means the text is
        ' always one of the listed names.
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        Dim oXl As New Microsoft.Office.Interop.Excel.Application
        ' The template workbook is only read here; SaveAs writes the result to a new file, so the
        ' template stays as it is.
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook = oXl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\test_db_exl.xls")
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oWB.Worksheets("sheet1")
        ' The name comes from the server's own table list, so it can stand in the SQL text.
        Dim dr As MySqlDataReader = New MySqlCommand("select * from `" & ComboBox1.Text & "`", con).ExecuteReader
        For c As Integer = 0 To dr.FieldCount - 1
            ' Row 1 holds the column names; Excel cells are 1-based, hence c + 1.
            oSheet.Cells(1, c + 1) = dr.GetName(c)
        Next
        Dim row As Integer = 2
        While dr.Read
            For c As Integer = 0 To dr.FieldCount - 1
                ' The leading apostrophe makes Excel keep each value as typed text, so codes with
                ' leading zeros or date-like strings are not converted.
                oSheet.Cells(row, c + 1) = "'" & dr.GetValue(c).ToString
            Next
            row = row + 1
        End While
        dr.Close()
        ' The name joins the table and the current time without leading zeros, so each transfer
        ' made in a different second gets a new file.
        oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & ComboBox1.Text & "_" & Format(Date.Now, "d_M_yyyy_H_m_s"), _
            AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
        ' row starts at 2 and grows once per data row, so three rows leave it at 5 and report 3.
        MsgBox(row - 2 & " rows transferred", MsgBoxStyle.Information, "Data Transfer")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
