' Drives keyboard entry on the packing form, copies panel entries into the boxes the packing save
' reads, and exports the stock list to Excel. Enter in most boxes moves focus along fixed chains,
' for example txtGrWt to txtWt to txtnameid to txtchallan to txtsizz to cmbstdsiz to cmbln to
' btnpanelSave. Several change handlers copy text on every change: txtcno into txtcarpetno,
' txtratt into txtRate, txtsizz into txtsize, and TextBox4 into the order boxes, the last only
' while Panel15 is visible. Button23 fills a template workbook from the stocks rows and saves a
' timestamped copy, while Button24 and Enter in the quality or design box rerun load_data.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System
Imports System.Windows.Forms
Imports dbBR
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    Private Sub txtsno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsno.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter in the serial box jumps straight to the carpet no. box.
            txtcarpetno.Focus()

        End If
    End Sub

    Private Sub txtsno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsno.TextChanged

    End Sub

    Private Sub cmbln_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbln.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter in cmbln ends this entry chain on the panel's save button.
            btnpanelSave.Focus()

        End If
    End Sub

    Private Sub cmbln_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbln.SelectedIndexChanged

    End Sub

    Private Sub txtnameid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnameid.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtchallan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A supplier picked moves on to the challan no., as Enter does (the challan no. proposed does
    ''' not depend on the supplier).
    ''' </summary>
    Private Sub txtnameid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnameid.SelectedIndexChanged
        txtchallan.Focus()
    End Sub

    Private Sub txtchallan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtchallan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsizz.Focus()
        End If
    End Sub

    Private Sub txtsizz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsizz.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The handler is called directly so txtsize is updated before focus moves. The Focus
            ' call that follows raises LostFocus again, which copies the same text a second time.
            txtsizz_LostFocus(sender, e)
            cmbstdsiz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' P.Size is the size packed, as Save Pur.+ Pack. takes it.
    ''' </summary>
    Private Sub txtsizz_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsizz.LostFocus, txtsizz.SelectedIndexChanged
        txtsize.Text = txtsizz.Text
    End Sub

    ''' <summary>
    ''' Sizes take only digits, X or x, a dot and backspace (as Purchasecarpet's size box).
    ''' </summary>
    Private Sub txtsizz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsizz.KeyPress, cmbstdsiz.KeyPress
        ' Or evaluates every test without short-circuiting, and IsNumeric passes single digits. So
        ' "120x180" or "5.6X8" can be typed, while letters other than X and spaces are swallowed.
        ' The same filter also serves cmbstdsiz.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmbstdsiz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbstdsiz.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbln.Focus()
        End If
    End Sub

    Private Sub txtcno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcno.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbdat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The panel's carpet no. is the one Save Pur.+ Pack. buys and packs.
    ''' </summary>
    Private Sub txtcno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcno.TextChanged
        ' The copy runs on each keystroke, so txtcarpetno always matches the panel box, including
        ' when it is cleared.
        txtcarpetno.Text = txtcno.Text
    End Sub

    Private Sub cmbdat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdat.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()
        End If
    End Sub

    Private Sub txtratt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtratt.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The panel's rate is the packed carpet's, as Save Pur.+ Pack. takes it.
    ''' </summary>
    Private Sub txtratt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtratt.TextChanged
        txtRate.Text = txtratt.Text
    End Sub

    ''' <summary>
    ''' So is its order no., while the panel shows (Load sets the box to 0).
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' While Panel15 is hidden, typing here leaves both order boxes unchanged.
        If Panel15.Visible Then
            txtOrderNo.Text = TextBox4.Text
            Txtchgordr.Text = TextBox4.Text
        End If
    End Sub

    Private Sub cmbcolr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcolr.SelectedIndexChanged

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        Report_To_Excel()
    End Sub


    Function Report_To_Excel() As Boolean
        Try

            ' t is the sheet row being written.
            Dim t As Integer = 0

            Dim excelApp As New Excel.Application
            ' The template is opened from beside the executable. If it is missing, Open throws and
            ' the outer Catch shows its message.
            Dim excelWorkBook As Excel.Workbook = excelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\AllFinishedStock.xls")
            ' Worksheets on the application refers to the active workbook, which is the one just
            ' opened.
            Dim excelWorkSheet_peticash As Excel.Worksheet = excelApp.Worksheets("sheet1")
            ' Excel is shown before filling, so the user watches the rows appear.
            excelApp.Application.Visible = True

            excelWorkSheet_peticash.Cells(6, 1) = "All Finished Stock"


            ' Data starts at row 9, below the template's header rows. The list item at index 0
            ' goes to row 9 and index 2 to row 11.
            t = 9


            ' An empty stocks list writes only the title, but the file is still saved.
            For i As Integer = 0 To stocks.Items.Count - 1


                excelWorkSheet_peticash.Cells(t, 1) = i + 1
                ' The leading apostrophe makes Excel store the cell as text, so codes keep leading
                ' zeros and are not turned into numbers or dates. Columns 6 to 9 get no
                ' apostrophe, so Excel may parse them.
                excelWorkSheet_peticash.Cells(t, 2) = "'" & stocks.Items(i).SubItems(6).Text
                excelWorkSheet_peticash.Cells(t, 3) = "'" & stocks.Items(i).Text
                excelWorkSheet_peticash.Cells(t, 4) = "'" & stocks.Items(i).SubItems(1).Text
                excelWorkSheet_peticash.Cells(t, 5) = "'" & stocks.Items(i).SubItems(2).Text
                excelWorkSheet_peticash.Cells(t, 6) = stocks.Items(i).SubItems(3).Text
                excelWorkSheet_peticash.Cells(t, 7) = stocks.Items(i).SubItems(4).Text
                ' Sheet columns 2 to 9 take subitems 6, 0, 1, 2, 3, 4, 8 and 5 in that order. A
                ' row with fewer than nine subitems throws here, which leaves Excel open with the
                ' rows filled so far.
                excelWorkSheet_peticash.Cells(t, 8) = stocks.Items(i).SubItems(8).Text
                excelWorkSheet_peticash.Cells(t, 9) = stocks.Items(i).SubItems(5).Text
                ' Column 10 is always "-".
                excelWorkSheet_peticash.Cells(t, 10) = "-"


                t += 1

            Next

            ' A failed SaveAs is swallowed here and skips the release calls, but Excel stays open
            ' with the filled sheet.
            Try
                ' In this format "H" is the 24-hour clock and no part is zero-padded. For example,
                ' day 5 of month 3 gives "5_3", not "05_03".
                excelWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\AllFinishedStock_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                ' Excel is never told to quit here, so the saved workbook stays on screen for the
                ' user.
                releaseObject(excelApp)
                releaseObject(excelWorkBook)
                releaseObject(excelWorkSheet_peticash)

            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' Any error in opening or filling, including a missing template or a short row, ends
            ' up in this one generic message.
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")

        End Try

    End Function

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' Button24 reloads the stock list with the current filters.
        load_data()
    End Sub

    Private Sub cmbqltyy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqltyy.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter in the quality combo reruns the load, the same as Button24. Picking an item
            ' without pressing Enter does not.
            load_data()
        End If
    End Sub

    Private Sub cmbqltyy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbqltyy.SelectedIndexChanged

    End Sub

    Private Sub cmbdgnn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdgnn.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' The same holds for the design combo.
            load_data()
        End If
    End Sub

    Private Sub cmbdgnn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdgnn.SelectedIndexChanged

    End Sub

    Private Sub txtlen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlen.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Both branches focus txtshape, so Panel15's visibility makes no difference here.
            If Panel15.Visible = True Then
                txtshape.Focus()
            Else
                txtshape.Focus()
            End If
        End If
    End Sub

    Private Sub txtlen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlen.SelectedIndexChanged
        ' A length picked from the list is copied into cmbln, the panel's length box.
        cmbln.Text = txtlen.Text
    End Sub

    Private Sub txtWt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With the panel showing, Enter leads on to the supplier box and the panel's entry
            ' chain. Otherwise it goes to Button8.
            If Panel15.Visible = True Then
                txtnameid.Focus()
            Else
                Button8.Focus()
            End If
        End If
    End Sub

    Private Sub txtWt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWt.TextChanged

    End Sub

    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' This is the second chain: txtlen to txtshape to txthsn to txtpc to txtRate.
            txthsn.Focus()

        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Enter moves on to txtpc.
    ''' </summary>
    Private Sub txthsn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthsn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpc.Focus()

        End If
    End Sub

    Private Sub txthsn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthsn.TextChanged

    End Sub

    Private Sub txtpc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpc.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtRate.Focus()

        End If
    End Sub

    Private Sub txtpc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpc.TextChanged

    End Sub

    Private Sub txtGrWt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrWt.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Gross weight moves on to txtWt, which decides the next stop from Panel15.
            txtWt.Focus()

        End If
    End Sub

    Private Sub txtGrWt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrWt.TextChanged

    End Sub

    ''' <summary>
    ''' One empty handler is shared by cmbcomp and cmbstdsiz.
    ''' </summary>
    Private Sub cmbcomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcomp.SelectedIndexChanged, cmbstdsiz.SelectedIndexChanged

    End Sub

    Private Sub txtyer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtyer.TextChanged

    End Sub

    ''' <summary>
    ''' This empty handler serves txtcd, txtchallan and cmbdat.
    ''' </summary>
    Private Sub txtcd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcd.TextChanged, txtchallan.TextChanged, cmbdat.ValueChanged

    End Sub
End Class
