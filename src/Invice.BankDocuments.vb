' Builds bank-related Excel documents for the packing list held in Pac_No and buyer_code, and also
' handles panel toggling and input filtering on this form. Button20_Click checks that a packing
' list is chosen and then calls the generator that matches the checked radio button. Each
' generator here follows the same path: it opens a template workbook under the startup folder and
' reads the matching packinginfo rows over the shared connection con. It then saves a copy under
' XL_report named with the current date and leaves Excel visible for the user.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Imports Microsoft.Office.Interop
Imports Num2Alpha


Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These radio buttons choose which document Button20_Click produces. The mapping from button
    ''' to generator method lives only in that handler.
    ''' </summary>
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Opens the "Letter to bank" template and reads the packinginfo rows for the current packing
    ''' list and buyer. If reading fails, it closes the workbook unsaved, quits Excel, releases the
    ''' COM references and rethrows, so no hidden Excel instance is left behind. Otherwise it saves
    ''' a dated copy and shows Excel to the user.
    ''' </summary>
    Public Function prnt_Lettbnk()
        Dim SQuerry As New MySqlCommand
        Dim CmbQuerry As New MySqlCommand

        Dim strcli As String
        Dim i As Integer
        Dim rdr As MySqlDataReader
        Dim SQuerry1 As String
        Dim rdr1 As MySqlDataReader
        Dim CmbQuerry1 As String
        Dim cellRange As Excel.Range

        ' An off-screen multiline TextBox used to split a column's text into separate lines
        ' through its Lines property.
        Dim tp As New TextBox

        tp.Multiline = True

        Dim oExcel As New Excel.Application
        Dim oBooK As Excel.Workbook
        Dim oSheet As Excel.Worksheet

        ' The template path is relative to Application.StartupPath. If the file is missing, Open
        ' throws here, before any reader is opened.
        oBooK = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Letter to bank.xls")
        oSheet = oBooK.Worksheets("sheet1")

        SQuerry1 = "select * from packinginfo where PackingListNo=@PacNo and BuyerCode=@BuyerCode"
        SQuerry = New MySqlCommand(SQuerry1, con)
        ' If(x, "") turns a Nothing value into an empty string, so the parameter is always bound
        ' to a string. An empty string simply matches no rows.
        SQuerry.Parameters.AddWithValue("@PacNo", If(Pac_No, ""))
        SQuerry.Parameters.AddWithValue("@BuyerCode", If(buyer_code, ""))
        ' The reader occupies the shared connection con. It must be closed before con can run
        ' another command, which both the Catch block and the normal path do.
        rdr1 = SQuerry.ExecuteReader
        Try
        While (rdr1.Read() = True)
            ' Columns are read by position (4, 2, 18 and then 16), so any change to the
            ' packinginfo column order changes what is read. A NULL in any of these columns makes
            ' GetString throw, which sends control to the Catch block.
            strcli = rdr1.GetString(4)
            tp.Text = strcli
            For i = 0 To tp.Lines.Length - 1

            Next
            tp.Text = rdr1.GetString(2)

            For i = 0 To tp.Lines.Length - 1

            Next

            tp.Text = rdr1.GetString(18)
            For i = 0 To tp.Lines.Length - 1

            Next
            tp.Text = rdr1.GetString(16)
            For i = 0 To tp.Lines.Length - 1

            Next


        End While
        Catch
            ' Cleanup runs in a fixed order: close the reader to free con, close the workbook
            ' without saving, quit Excel, then release each COM object. The bare Throw rethrows
            ' the original exception to the caller.
            rdr1.Close()
            oBooK.Close(False)
            oExcel.Quit()
            releaseObject(oExcel)
            releaseObject(oBooK)
            releaseObject(oSheet)
            Throw
        End Try
        rdr1.Close()

        Try
            ' "d_M_yyyy" writes the day and month without leading zeros and uses underscores
            ' instead of slashes, so the file name holds no path separators. If this SaveAs fails
            ' for any reason, the fallback saves to a fixed name ending in _B.
            oBooK.SaveAs(Application.StartupPath & "\Common Files\XL_report\Letter to Bnk_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception
            oBooK.SaveAs(Application.StartupPath & "\Common Files\XL_report\Letter to Bnk_B")
        End Try

        ' Excel is deliberately not quit here. Making it visible hands the saved workbook to the
        ' user, and only this code's COM references are released.
        oExcel.Application.Visible = True
        releaseObject(oExcel)
        releaseObject(oBooK)
        releaseObject(oSheet)

    End Function

    ''' <summary>
    ''' Follows the same open, read, save and show sequence as prnt_Lettbnk, but uses the Annexure
    ''' template and names the output file Annexure_ followed by the date.
    ''' </summary>
    Public Function prnt_Anexctur()


        Dim SQuerry As New MySqlCommand
        Dim CmbQuerry As New MySqlCommand

        Dim strcli As String
        Dim i As Integer
        Dim rdr As MySqlDataReader
        Dim SQuerry1 As String
        Dim rdr1 As MySqlDataReader
        Dim CmbQuerry1 As String
        Dim cellRange As Excel.Range

        Dim tp As New TextBox

        tp.Multiline = True

        Dim oExcel As New Excel.Application
        Dim oBooK As Excel.Workbook
        Dim oSheet As Excel.Worksheet

        ' The template name is given without an extension, so Excel resolves the file from this
        ' exact path.
        oBooK = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Annexure")
        oSheet = oBooK.Worksheets("sheet1")

        SQuerry1 = "select * from packinginfo where PackingListNo=@PacNo and BuyerCode=@BuyerCode"
        SQuerry = New MySqlCommand(SQuerry1, con)
        SQuerry.Parameters.AddWithValue("@PacNo", If(Pac_No, ""))
        SQuerry.Parameters.AddWithValue("@BuyerCode", If(buyer_code, ""))
        rdr1 = SQuerry.ExecuteReader
        Try
        While (rdr1.Read() = True)
            strcli = rdr1.GetString(4)
            tp.Text = strcli
            For i = 0 To tp.Lines.Length - 1

            Next
            tp.Text = rdr1.GetString(2)

            For i = 0 To tp.Lines.Length - 1

            Next

            tp.Text = rdr1.GetString(18)
            For i = 0 To tp.Lines.Length - 1

            Next
            tp.Text = rdr1.GetString(16)
            For i = 0 To tp.Lines.Length - 1

            Next


        End While
        Catch
            rdr1.Close()
            oBooK.Close(False)
            oExcel.Quit()
            releaseObject(oExcel)
            releaseObject(oBooK)
            releaseObject(oSheet)
            Throw
        End Try
        rdr1.Close()

        Try
            oBooK.SaveAs(Application.StartupPath & "\Common Files\XL_report\Annexure_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception
            oBooK.SaveAs(Application.StartupPath & "\Common Files\XL_report\Annexure_B")
        End Try

        oExcel.Application.Visible = True
        releaseObject(oExcel)
        releaseObject(oBooK)
        releaseObject(oSheet)

    End Function

    ''' <summary>
    ''' Follows the same sequence for the Bill of exchange template. The primary output name joins
    ''' the date directly to "Bill of exchange" with no separator between them.
    ''' </summary>
    Public Function Billofexc()
        Dim SQuerry As New MySqlCommand
        Dim CmbQuerry As New MySqlCommand

        Dim strcli As String
        Dim i As Integer
        Dim rdr As MySqlDataReader
        Dim SQuerry1 As String
        Dim rdr1 As MySqlDataReader
        Dim CmbQuerry1 As String
        Dim cellRange As Excel.Range

        Dim tp As New TextBox

        tp.Multiline = True

        Dim oExcel As New Excel.Application
        Dim oBooK As Excel.Workbook
        Dim oSheet As Excel.Worksheet

        oBooK = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Bill of exchange")
        oSheet = oBooK.Worksheets("sheet1")

        SQuerry1 = "select * from packinginfo where PackingListNo=@PacNo and BuyerCode=@BuyerCode"
        SQuerry = New MySqlCommand(SQuerry1, con)
        SQuerry.Parameters.AddWithValue("@PacNo", If(Pac_No, ""))
        SQuerry.Parameters.AddWithValue("@BuyerCode", If(buyer_code, ""))
        rdr1 = SQuerry.ExecuteReader
        Try
        While (rdr1.Read() = True)
            strcli = rdr1.GetString(4)
            tp.Text = strcli
            For i = 0 To tp.Lines.Length - 1

            Next
            tp.Text = rdr1.GetString(2)

            For i = 0 To tp.Lines.Length - 1

            Next

            tp.Text = rdr1.GetString(18)
            For i = 0 To tp.Lines.Length - 1

            Next
            tp.Text = rdr1.GetString(16)
            For i = 0 To tp.Lines.Length - 1

            Next


        End While
        Catch
            rdr1.Close()
            oBooK.Close(False)
            oExcel.Quit()
            releaseObject(oExcel)
            releaseObject(oBooK)
            releaseObject(oSheet)
            Throw
        End Try
        rdr1.Close()

        Try
            ' The fallback name again ends in _B, the same pattern the other generators use.
            oBooK.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bill of exchange" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception
            oBooK.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bill of exchange_B")
        End Try

        oExcel.Application.Visible = True
        releaseObject(oExcel)
        releaseObject(oBooK)
        releaseObject(oSheet)

    End Function

    ''' <summary>
    ''' Checks for an empty Pac_No first, so no workbook is opened until a packing list has been
    ''' chosen. The radio buttons are then tested in this order, and the first checked one decides
    ''' the document. If none is checked, nothing happens.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If Pac_No = "" Then
            MsgBox("Please select Invoice No in the List")
        ElseIf RadioButton5.Checked = True Then
            prnt_shipng()
        ElseIf RadioButton9.Checked = True Then
            shipping()
        ElseIf RadioButton6.Checked = True Then
            prnt_shipng2()
        ElseIf RadioButton7.Checked = True Then
            prnt_Lettbnk()
        ElseIf RadioButton8.Checked = True Then
            Billofexc()
        ElseIf RadioButton3.Checked = True Then
            prnt_Anexctur()
        End If
    End Sub

    ''' <summary>
    ''' Hides Panel15 again without changing Panel1.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Panel15.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel15 and hides Panel1, swapping which panel the user works in.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Panel15.Visible = True
        Panel1.Visible = False
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

    ''' <summary>
    ''' Setting e.Handled for a letter stops that character from reaching the box. Digits,
    ''' punctuation, spaces and control keys such as Backspace still pass. Only typed keys go
    ''' through this filter.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Applies the same letter-blocking filter as TextBox1.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Applies the same letter-blocking filter as TextBox1.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    ''' <summary>
    ''' Applies the same letter-blocking filter as TextBox1.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
        
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub

    ''' <summary>
    ''' Applies the same letter-blocking filter as TextBox1.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

    End Sub


    ''' <summary>
    ''' Keeps CheckBox7 visible exactly while radqltdgnsz is checked. Because it reacts to both
    ''' checking and unchecking, the two controls cannot drift out of step.
    ''' </summary>
    Private Sub radqltdgnsz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radqltdgnsz.CheckedChanged
        If radqltdgnsz.Checked = True Then
            CheckBox7.Visible = True
        Else
            CheckBox7.Visible = False
        End If
    End Sub


End Class
