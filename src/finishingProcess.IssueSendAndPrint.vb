' Handles the issue, send-to-stock and report-printing actions of the finishing form, working
' against MySQL through the shared connections con and con1 and the shared tableName field.
' Issuing checks the inputs, calls issueto and show_carpetno, then makes sure the chosen finisher
' ID has a row in the finisher table. Sending takes two steps: btnSendToStock_Click opens
' PanelSendTo offering the stock tables the carpets can move to, and btnSend_Click runs sendto,
' which adds or re-flags each carpet of ListView1 in the chosen table and clears its instock flag
' in its source table. print fills an Excel template from lishMain, saves a timestamped copy and
' hands the COM objects to releaseObject.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Data

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents recdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmblenopt As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When visible it must hold a buyer code before an issue goes ahead; the shown code only
    ''' checks that it is not empty.
    ''' </summary>
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When visible its text is the packing number, which btnIssue_Click requires and compares
    ''' against every PackingListNo in packinggeneral before issuing.
    ''' </summary>
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox

    Private tno As Integer

    Private Sub btnIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssue.Click
        ' The confirmation comes before any field check, so the user confirms first and may then
        ' be stopped by a validation message. The checks run in a fixed order and each stops at
        ' the first failure.
        If MsgBox("Are you sure to Issue carpet For Finishing?", MsgBoxStyle.YesNo, "Issue Data") = MsgBoxResult.No Then
            Exit Sub
        End If
        If ComboBox7.Visible = True And ComboBox7.Text = "" Then
            MsgBox("Please Enter Packing No", MsgBoxStyle.Critical, "Field Empty")
            Exit Sub
        End If

        If ComboBox8.Visible = True And ComboBox8.Text = "" Then
            MsgBox("Please Enter Buyer Code", MsgBoxStyle.Critical, "Field Empty")
            Exit Sub
        End If

        If txtChallanNo.Text = Nothing Then
            MsgBox("Challan No. Can Not Be Empty ", MsgBoxStyle.Information, "Selection Error")
            txtChallanNo.Focus()
            Exit Sub
        End If

        If ListView1.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        If cmbFinId.Text = Nothing Then
            MsgBox("Please Select Finisher ID", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        If rbkhap.Checked = True And txtRate1.Text = Nothing Then
            MsgBox("Please Select Finisher Rate", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If

        ' The combo is hidden before any database work, so it stays hidden even if the duplicate
        ' check below ends the click.
        cmblenopt.Visible = False
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim str As String
        Try
            ' Scans every distinct packing number and compares in code, so a match stops the click
            ' before issueto runs. An exception raised during the scan is caught here and the
            ' issue carries on.
            If ComboBox7.Visible = True Then
                str = "Select distinct(PackingListNo) from  packinggeneral "
                cmd = New MySqlCommand(str, con)
                dr = cmd.ExecuteReader()
                While dr.Read()
                    If dr.GetString(0) <> Nothing Then

                        If dr.GetString(0) = ComboBox7.Text Then
                            MsgBox("This Packing/Invoice No.Already Exists.", MsgBoxStyle.Critical, "P. No. Exists")
                            dr.Close()
                            Exit Sub
                        End If
                    End If
                End While
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        ' issueto and show_carpetno run before the finisher check, so the issue itself does not
        ' depend on the finisher table having a row.
        issueto()
        show_carpetno()
        Dim MyValue, MyId As String
        Dim noi As Integer
        If cmbFinId.Text <> "" Then
            noi = 0
            MyId = 0
            Dim str5 As String = "select fid from finisher where fid=@fid"
            Dim cmd5 As New MySqlCommand(str5, con)
            cmd5.Parameters.AddWithValue("@fid", cmbFinId.Text)
            ' MyValue keeps the last fid read; with no matching row it keeps its earlier value and
            ' noi stays 0.
            Dim dr5 As MySqlDataReader = cmd5.ExecuteReader
            While dr5.Read = True
                MyValue = dr5.GetString(0)
            End While
            MyId = cmbFinId.Text
            If MyValue = MyId Then
                noi = 1
            End If
            dr5.Close()

            ' An unknown finisher ID gets a new finisher row holding that ID plus fixed literal
            ' values in the remaining columns. A failed insert is caught and ignored, and the
            ' lists are still cleared.
            If noi = 0 Then
                Try
                    Dim cmdd1
                    cmdd1 = "insert into finisher values(@fid,'""','""','""','""','""','""','""','""','""','""','""','""','""','""')"
                    Dim cmd3 As New MySqlCommand(cmdd1, con)
                    cmd3.Parameters.AddWithValue("@fid", cmbFinId.Text)
                    cmd3.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        End If
        listIssue.Enabled = True
        ListView1.Items.Clear()
        lishMain.Items.Clear()


    End Sub

    Private Sub btnSendToStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToStock.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ' Offers only the two stock tables that differ from the current tableName. If tableName is
        ' none of the three names, the radio buttons keep their earlier visibility.
        If tableName = "rawstock" Then
            rbRawStock.Visible = False
            rbFinishedStock.Visible = True
            rbTempStock.Visible = True
        ElseIf tableName = "finishedstock" Then
            rbFinishedStock.Visible = False
            rbRawStock.Visible = True
            rbTempStock.Visible = True
        ElseIf tableName = "tempstock" Then
            rbTempStock.Visible = False
            rbRawStock.Visible = True
            rbFinishedStock.Visible = True
        End If
        PanelSendTo.Visible = True
    End Sub


    Private Sub btnClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PanelSendTo.Visible = False
    End Sub

    ''' <summary>
    ''' Moves every carpet in ListView1 to the stock table chosen on PanelSendTo. Each carpet is
    ''' either inserted there or re-flagged as in stock, then marked out of stock in its source
    ''' table. An exception stops the loop with a message, and carpets handled before it keep their
    ''' changes.
    ''' </summary>
    Function sendto() As Boolean
        Dim str As String
        Dim str3 As String
        Dim str4 As String
        Dim cmd As MySqlCommand
        Dim cmd1 As MySqlCommand
        Dim noi As Boolean
        Dim dr As MySqlDataReader
        Dim toTable As String
        Dim add As Integer = 0
        Try
            If rbRawStock.Checked = True Then
                toTable = "rawstock"
            ElseIf rbFinishedStock.Checked = True Then
                toTable = "finishedstock"
            ElseIf rbTempStock.Checked = True Then
                toTable = "tempstock"
            End If
            Dim i As Integer
            ' add counts rows in the target table with this baleno; 0 means the carpet is new
            ' there and must be inserted, any other count means its row is re-flagged.
            For i = 0 To ListView1.Items.Count - 1 Step 1
                str = "select * from " & toTable & " where baleno=@baleno "
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@baleno", ListView1.Items(i).Text)
                dr = cmd.ExecuteReader()
                While dr.Read()
                    add += 1
                End While
                dr.Close()
                ' dr1 stays open on con1 while other commands run on con, because Connector/NET
                ' allows only one open reader per connection.
                con1.Close()
                con1.Open()
                ' The source table comes from sub-item 11 of each row and overwrites the shared
                ' tableName field, so after the loop tableName holds the last carpet's source
                ' table.
                tableName = ListView1.Items(i).SubItems(11).Text
                str = "select * from " & tableName & " where baleno=@baleno"
                cmd = New MySqlCommand(str, con1)
                cmd.Parameters.AddWithValue("@baleno", ListView1.Items(i).Text)
                Dim dr1 As MySqlDataReader = cmd.ExecuteReader
                ' Reads to the end, so the GetValue calls below see the last matching source row;
                ' they fail if there is none.
                While dr1.Read()
                End While
                If add = 0 Then
                    str4 = ""
                    noi = False

                    ' For finished stock, column 4 comes from sheetdetails.siz matched on the
                    ' source row's first column and the tno in sub-item 13; if no row matches, noi
                    ' stays False and sub-item 6 of the list is used instead.
                    If rbFinishedStock.Checked = True Then
                        str3 = "select siz from sheetdetails where osno=@osno and tno=@tno"
                        cmd = New MySqlCommand(str3, con)
                        cmd.Parameters.AddWithValue("@osno", dr1.GetValue(0).ToString())
                        cmd.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                        dr = cmd.ExecuteReader()
                        While dr.Read()
                            str4 = dr.GetString(0)

                            noi = True
                        End While
                        dr.Close()
                    End If
                    ' The insert relies on the target table's column order: the eighth value is
                    ' the literal 1, and the last two are the received date text and tno.
                    str = "insert into " & toTable & " values(@c0, @c1, @c2, @c3, @c4, @c5, @c6, 1 ,@c8,@c9,@c10,@recdate,@tno )"
                    cmd1 = New MySqlCommand(str, con)
                    cmd1.Parameters.AddWithValue("@c0", dr1.GetValue(0).ToString())
                    cmd1.Parameters.AddWithValue("@c1", dr1.GetValue(1).ToString())
                    cmd1.Parameters.AddWithValue("@c2", dr1.GetValue(2).ToString())
                    cmd1.Parameters.AddWithValue("@c3", dr1.GetValue(3).ToString())
                    If rbFinishedStock.Checked = True And noi = True Then
                        cmd1.Parameters.AddWithValue("@c4", str4)
                    Else
                        cmd1.Parameters.AddWithValue("@c4", ListView1.Items(i).SubItems(6).Text)
                    End If
                    cmd1.Parameters.AddWithValue("@c5", dr1.GetValue(5).ToString())
                    cmd1.Parameters.AddWithValue("@c6", dr1.GetValue(6).ToString())
                    cmd1.Parameters.AddWithValue("@c8", ListView1.Items(i).SubItems(10).Text)
                    cmd1.Parameters.AddWithValue("@c9", dr1.GetValue(9).ToString())
                    cmd1.Parameters.AddWithValue("@c10", dr1.GetValue(10).ToString())
                    cmd1.Parameters.AddWithValue("@recdate", recdate.Text)
                    cmd1.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                    cmd1.ExecuteNonQuery()
                Else
                    str = "update " & toTable & " set instock='1' where baleno=@baleno"
                    cmd = New MySqlCommand(str, con)
                    cmd.Parameters.AddWithValue("@baleno", ListView1.Items(i).Text)
                    cmd.ExecuteNonQuery()
                End If
                dr1.Close()
                ' Runs after dr1 is closed and applies to both the insert and the update branch,
                ' so the source row is always marked out of stock.
                str = "update " & tableName & " set instock='0' where baleno=@baleno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@baleno", ListView1.Items(i).Text)
                cmd.ExecuteNonQuery()
                ' A carpet sent to finished stock is also marked out of stock in finishingstock.
                If rbFinishedStock.Checked = True Then
                    str = "update finishingstock set instock='0' where baleno=@baleno"
                    cmd1 = New MySqlCommand(str, con)
                    cmd1.Parameters.AddWithValue("@baleno", ListView1.Items(i).Text)
                    cmd1.ExecuteNonQuery()
                End If
                ' Resets the counter so the next carpet's target lookup starts at 0.
                add = 0
            Next
            MsgBox("Data Send SuccessFully", MsgBoxStyle.Information, "Saved")
            PanelSendTo.Visible = False
        Catch ex As Exception
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Re-enables the finishing list and Issue button and disables Send To Stock before sendto
    ''' runs. The lists are cleared and show_carpetno is called even when sendto stops on an error.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If MsgBox("Are you sure to Send This Carpets?", MsgBoxStyle.YesNo, "Send Data") = MsgBoxResult.No Then
            Exit Sub
        End If
        listFin.Enabled = True
        btnIssue.Enabled = True
        btnSendToStock.Enabled = False
        sendto()
        show_carpetno()
        ListView1.Items.Clear()
        lishMain.Items.Clear()
    End Sub

    Private Sub btnClose1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose1.Click
        PanelSendTo.Visible = False
    End Sub


    Private Sub btnCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNew.Click
        Dim frm As New Finishing_Rate
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub btnFinisherList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinisherList.Click
        Dim frm As New FinisherList
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim ff As New finishing_print
        ff.ShowDialog()
        ff.Focus()
    End Sub
    '---------------- Following procedure is to print Finishing Report starts here --------------------------
    Function print() As Boolean

        Try
            Dim xlWBAtt As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass()
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = xlWBAtt.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\finishingprint.xls")
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets("sheet1")
            ' The workbook stays open and visible to the user after saving; only the COM
            ' references are released.
            xlWBAtt.Application.Visible = True 'this will display the excel sheet to the user
            Dim row As Integer = 7

            Dim co, ct As Integer
            Dim area As Double
            co = 0
            ct = 0
            area = 0
            ws.Cells(4, 1) = ("Finishing Report Of " + tableName)
            ws.Cells(1, 1) = CompanyNam

            For co = 0 To lishMain.Items.Count - 1 Step 1
                ws.Cells(row, 2) = lishMain.Items().Item(co).Text
                ws.Cells(row, 3) = " " + lishMain.Items().Item(co).SubItems.Item(1).Text
                ws.Cells(row, 4) = " " + lishMain.Items().Item(co).SubItems.Item(2).Text
                ws.Cells(row, 5) = " " + lishMain.Items().Item(co).SubItems.Item(3).Text
                ws.Cells(row, 6) = lishMain.Items().Item(co).SubItems.Item(4).Text
                ws.Cells(row, 7) = lishMain.Items().Item(co).SubItems.Item(5).Text
                ct = ct + 1
                ws.Cells(row, 8) = lishMain.Items().Item(co).SubItems.Item(6).Text
                ws.Cells(row, 9) = lishMain.Items().Item(co).SubItems.Item(7).Text
                ws.Cells(row, 10) = lishMain.Items().Item(co).SubItems.Item(8).Text
                ' Sub-item 6 is converted from text to a number implicitly. Text that cannot
                ' convert throws and ends in the outer message, leaving the sheet half filled.
                area = area + lishMain.Items().Item(co).SubItems.Item(6).Text
                row = row + 1
            Next
            ws.Cells(row + 2, 2) = "Total"
            ws.Cells(row + 2, 5) = "Quantity:"
            ws.Cells(row + 2, 6) = ct
            ws.Cells(row + 2, 7) = "Area:"
            ws.Cells(row + 2, 8) = area
            Try
                ' The file name ends with the current day_month_year hour_minute, without leading
                ' zeros. A failed save or release is caught and ignored, so the outer error
                ' message does not appear.
                wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ finishing_Report_" & Format(DateTime.Now, "d_M_yyyy H_m"))
                releaseObject(xlWBAtt)
                releaseObject(wb)
                releaseObject(ws)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    '---------------- Following procedure is to print Finishing Report ends  here --------------------------

    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' ReleaseComObject lowers the runtime wrapper's reference count. obj is passed ByVal,
            ' so setting it to Nothing clears only the local copy, and GC.Collect in Finally runs
            ' whether or not the release succeeded.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub


End Class
