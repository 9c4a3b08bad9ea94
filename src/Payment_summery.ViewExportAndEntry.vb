' Drives a payment ledger screen. showpaymnt rebuilds ListView1's columns and picks a loader from
' the checked process button (weaving, finishing, carpet purchase or material purchase), the party
' and bill boxes, and the summary check box. Selecting a row in an all-party listing copies its
' party into cmbnam, and a double-click then reloads the grid for that party. In a one-party
' listing a double-click opens the bill's edit form, or the payment update panel for LightGreen
' payment rows. ReportToExcel copies the grid into a workbook template, and payment entries are
' validated by Button7_Click and queued in listPayEntry by showdata, with the field i tracking the
' next row index.
Imports MySql.Data.MySqlClient


Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call clears both rows and columns and adds the eight default headers, so the loaders
    ''' below fill a fresh grid. The material purchase branch replaces these headers with its own
    ''' set. In each purchase branch, an empty party box and an empty bill box select the all-party
    ''' loader, anything in either box selects the single-party loader, and CheckBox4 switches both
    ''' to their summary variants.
    ''' </summary>
    Function showpaymnt()

        Try
            ' Panel1 is hidden before reloading, and any error from that is ignored so the grid
            ' still loads.
            Panel1.Visible = False
        Catch ex As Exception

        End Try

        ListView1.Items.Clear()
        ListView1.Clear()

        ListView1.Columns.Add("Date", 80)
        ListView1.Columns.Add("Partiqulars", 300)
        ListView1.Columns.Add("Bill/Cheq No", 100)
        ListView1.Columns.Add("Tot.Amt", 100)
        ListView1.Columns.Add("Pay/Pen Amt.", 100)
        ListView1.Columns.Add("Sec./TDS", 100)
        ListView1.Columns.Add("Balance Rs", 100)
        ListView1.Columns.Add("Tot.Balance Rs", 120)


        If rdoweavr.Checked = True Then


            ' In the weaving and finishing branches only the party box decides the loader;
            ' cmbbilno is not consulted and oneparty is left as it was.
            If cmbnam.Text = "" Then

                load_saldatall()
            ElseIf cmbnam.Text <> "" Then
                load_saldata_rsm()
            End If

        ElseIf rdofinishing.Checked = True Then
            If cmbnam.Text = "" Then
                load_saldatall()
            Else
                load_fnsrdata()

            End If

        ElseIf RadioButton3.Checked = True Then
            If CheckBox4.Checked = False Then

                If cmbnam.Text = "" And cmbbilno.Text = "" Then

                    load_datallpur()
                    ' oneparty records whether the grid lists all parties (False) or one party or bill
                    ' (True). The double-click handler depends on this flag.
                    oneparty = False
                Else
                    load_datapur()
                    oneparty = True
                End If

            ElseIf CheckBox4.Checked = True Then
                If cmbnam.Text = "" And cmbbilno.Text = "" Then

                    load_datallpursum()
                    oneparty = False
                Else
                    load_datapursum()
                    oneparty = True
                End If
            End If

        ElseIf RadioButton2.Checked = True Then


            ' Material purchase uses its own layout. The third header reads Bill No. for an
            ' all-party list and Bill/Cheq No. once a party is chosen, and the sixth column is GST
            ' Amt. instead of Sec./TDS.
            ListView1.Items.Clear()
            ListView1.Clear()

            ListView1.Columns.Add("Date", 80)
            ListView1.Columns.Add("Partiqulars", 300)
            If cmbnam.Text = "" Then
                ListView1.Columns.Add("Bill No.", 100)
            Else
                ListView1.Columns.Add("Bill/Cheq No.", 100)
            End If

            ListView1.Columns.Add("Tot.Amt", 80)
            ListView1.Columns.Add("Pay.Amt", 100)
            ListView1.Columns.Add("GST Amt.", 100)
            ListView1.Columns.Add("Balance Rs", 100)
            ListView1.Columns.Add("Tot.Balance Rs", 120)

            If CheckBox4.Checked = False Then

                If cmbnam.Text = "" And cmbbilno.Text = "" Then
                    load_purmatall()
                    oneparty = False
                Else
                    Call load_purmat()
                    oneparty = True
                End If

            ElseIf CheckBox4.Checked = True Then
                If cmbnam.Text = "" And cmbbilno.Text = "" Then

                    load_datallpursummat()
                    oneparty = False
                Else
                    load_datapursummat()
                    oneparty = True

                End If

            End If

        ElseIf rdofinishing.Checked = True Then

        End If


    End Function




    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Export runs only when the grid has at least one row; otherwise a message is shown and
        ' Excel is not started.
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no item in list for print report", MsgBoxStyle.Information, "Blank List")

        Else
            ReportToExcel()
        End If
    End Sub
    ''' <summary>
    ''' Starts Excel, opens the ledger template under the application folder, and writes title rows
    ''' 1 to 4 and headers in row 5. It then writes one row per grid item from row 6, taking the
    ''' item text and subitems 1 to 7 as columns 1 to 8. The two branches differ only in header
    ''' labels and in whether row 1 gets the company name; with no party chosen, row 3 receives the
    ''' empty party box.
    ''' </summary>
    Function ReportToExcel() As Boolean
        Dim oXL As Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        ' Start Excel and get Application object.
        oXL = New Microsoft.Office.Interop.Excel.ApplicationClass

        ' Get a new workbook.
        oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Party_Ledger.xls")
        oSheet = oWB.Worksheets("sheet1")
        If cmbnam.Text = "" Then
            ' j is the sheet row, so grid item k lands on row k + 6; the third item (k = 2) fills
            ' row 8.
            Dim j As Integer = 6

            ' A failure while writing cells, such as a grid row with fewer than eight subitems, is
            ' swallowed here. The rows written so far stay, and the workbook is still shown and
            ' saved.
            Try

                oSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
                oSheet.Cells(3, 1) = cmbnam.Text
                If rdoweavr.Checked = True Then
                    oSheet.Cells(4, 1) = " Ledger of Weaving From Date: " & Datfrom.Text & " To " & Datto.Text
                ElseIf RadioButton2.Checked = True Then
                    oSheet.Cells(4, 1) = " Ledger of Purchase Material From Date: " & Datfrom.Text & " To " & Datto.Text
                Else
                    oSheet.Cells(4, 1) = " Ledger of Purchase Carpet From Date: " & Datfrom.Text & " To " & Datto.Text

                End If
                oSheet.Cells(5, 1) = "Date"
                oSheet.Cells(5, 2) = " Name"
                oSheet.Cells(5, 3) = "Tot. Amt."
                oSheet.Cells(5, 4) = "Tot. Rep."
                oSheet.Cells(5, 5) = "-"
                oSheet.Cells(5, 6) = "Pay.Amt."
                oSheet.Cells(5, 7) = "TDS.Amt."
                oSheet.Cells(5, 8) = "Tot.Bal"

                For k As Integer = 0 To ListView1.Items.Count - 1

                    oSheet.Cells(j, 1) = ListView1.Items(k).Text
                    oSheet.Cells(j, 2) = ListView1.Items(k).SubItems(1).Text
                    oSheet.Cells(j, 3) = ListView1.Items(k).SubItems(2).Text
                    oSheet.Cells(j, 4) = ListView1.Items(k).SubItems(3).Text
                    oSheet.Cells(j, 5) = ListView1.Items(k).SubItems(4).Text
                    oSheet.Cells(j, 6) = ListView1.Items(k).SubItems(5).Text
                    oSheet.Cells(j, 7) = ListView1.Items(k).SubItems(6).Text
                    oSheet.Cells(j, 8) = ListView1.Items(k).SubItems(7).Text

                    j = j + 1


                Next



            Catch ex As Exception

            End Try


        Else

            Dim j As Integer = 6

            Try

                oSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
                oSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1

                oSheet.Cells(3, 1) = cmbnam.Text

                If rdoweavr.Checked = True Then
                    oSheet.Cells(4, 1) = " Ledger of Weaving From Date: " & Datfrom.Text & " To " & Datto.Text
                ElseIf RadioButton2.Checked = True Then
                    oSheet.Cells(4, 1) = " Ledger of Purchase Material From Date: " & Datfrom.Text & " To " & Datto.Text

                Else
                    oSheet.Cells(4, 1) = " Ledger of Purchase Carpet From Date: " & Datfrom.Text & " To " & Datto.Text

                End If
                oSheet.Cells(5, 1) = "Date"
                oSheet.Cells(5, 2) = " Name"
                oSheet.Cells(5, 3) = "Ch.No."
                oSheet.Cells(5, 4) = "Tot. Amt."
                oSheet.Cells(5, 5) = "Pay.Amt."
                oSheet.Cells(5, 6) = "Tax.Amt."
                oSheet.Cells(5, 7) = "Balance"
                oSheet.Cells(5, 8) = "Tot.Bal"
                For k As Integer = 0 To ListView1.Items.Count - 1

                    oSheet.Cells(j, 1) = ListView1.Items(k).Text
                    oSheet.Cells(j, 2) = ListView1.Items(k).SubItems(1).Text
                    oSheet.Cells(j, 3) = ListView1.Items(k).SubItems(2).Text
                    oSheet.Cells(j, 4) = ListView1.Items(k).SubItems(3).Text
                    oSheet.Cells(j, 5) = ListView1.Items(k).SubItems(4).Text
                    oSheet.Cells(j, 6) = ListView1.Items(k).SubItems(5).Text
                    oSheet.Cells(j, 7) = ListView1.Items(k).SubItems(6).Text
                    oSheet.Cells(j, 8) = ListView1.Items(k).SubItems(7).Text

                    j = j + 1

                Next

            Catch ex As Exception

            End Try

        End If

        ' Launch Excel and make it visible.
        oXL.Application.Visible = True

        ' The file name ends in day, month, year, hour, minute and second joined by underscores
        ' without leading zeros, so exports made in different seconds get different files. The COM
        ' objects are released only when the save succeeds.
        Try
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Party_Ledger" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))

            releaseObject(oXL)
            releaseObject(oWB)
            releaseObject(oSheet)
        Catch ee As Exception
            MsgBox("Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Drops the runtime's reference to a COM object. GC.Collect in Finally runs whether or not the
    ''' release throws, and setting obj to Nothing affects only the local ByVal copy.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when rdoweavr becomes unchecked, so RadioButton5's label comes
    ''' from whichever process button is checked at that moment. This is the only process handler
    ''' that shows txtsec and its two labels; the other three hide them.
    ''' </summary>
    Private Sub rdoweavr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoweavr.CheckedChanged
        loadchno()

        loadPID()
        finnm()

        If rdoweavr.Checked = True Then
            RadioButton5.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then
            RadioButton5.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked = True Then
            RadioButton5.Text = "Purchaser Payment"
        ElseIf rdofinishing.Checked = True Then
            RadioButton5.Text = "Finisher Payment"

        End If
        Label77.Visible = True
        Label24.Visible = True
        txtsec.Visible = True
    End Sub

    ''' <summary>
    ''' Runs the same refresh calls as the weaving handler, in a different order, and hides the
    ''' security input and its labels.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        loadchno()
        finnm()
        loadPID()
        Label77.Visible = False
        Label24.Visible = False
        txtsec.Visible = False
        If rdoweavr.Checked = True Then
            RadioButton5.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then
            RadioButton5.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked = True Then
            RadioButton5.Text = "Purchaser Payment"
        ElseIf rdofinishing.Checked = True Then
            RadioButton5.Text = "Finisher Payment"

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes this form and shows a new Payment_summery instance modally in its place.
        Call Me.Close()

        Dim p2 As New Payment_summery
        p2.ShowDialog()
        p2.Focus()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim p2 As New Payment_Report
        p2.ShowDialog()
        p2.Focus()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        loadchno()
        finnm()
        loadPID()
        Label77.Visible = False
        Label24.Visible = False
        txtsec.Visible = False
        If rdoweavr.Checked = True Then
            RadioButton5.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then
            RadioButton5.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked = True Then
            RadioButton5.Text = "Purchaser Payment"
        ElseIf rdofinishing.Checked = True Then
            RadioButton5.Text = "Finisher Payment"

        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call Me.Close()
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick


        ' ind is taken from ListView1's current selection, so a double-click acts on the
        ' most recently selected row. LightGreen rows are payment rows and open the update panel;
        ' all other rows go to the bill or drill-down path below.
        index = ListView1.SelectedIndices
        For Each ind In index
        Next
        ' For a payment row, the memo number comes from the third column and the date from the
        ' first. Any failure while filling the update panel is ignored.
        If ListView1.Items.Item(ind).BackColor = Color.LightGreen Then
            Try
                txtmemono.Text = ListView1.Items.Item(ind).SubItems(2).Text
                txtdat.Text = ListView1.Items.Item(ind).SubItems(0).Text
                PanelUpdat.Visible = True
                showpayment()
            Catch ex As Exception

            End Try

        Else


            ' oneparty is False after an all-party listing. In that case a double-click reloads the
            ' grid for the party that SelectedIndexChanged copied into cmbnam, and does not open a
            ' bill.
            If oneparty = True Then

                ' The selection is read again, so ind is the last selected index before the bill
                ' number is copied from its third column into purchno.
                index = ListView1.SelectedIndices

                For Each ind In index
                Next
                ' The edit dialog depends on the process button. With finishing checked none of
                ' these branches match, and nothing opens.
                If RadioButton2.Checked = True Then
                    purchno = ListView1.Items.Item(ind).SubItems(2).Text
                    Dim x As New Editpurchasematerials
                    x.ShowDialog()
                    x.Focus()

                ElseIf RadioButton3.Checked = True Then
                    purchno = ListView1.Items.Item(ind).SubItems(2).Text
                    Dim x As New Editpurchasecarpet
                    x.ShowDialog()
                    x.Focus()
                ElseIf rdoweavr.Checked = True Then
                    purchno = ListView1.Items.Item(ind).SubItems(2).Text
                    Dim x As New recieve
                    x.ShowDialog()
                    x.Focus()
                End If
            Else
                ' showpaymnt sets oneparty itself only in the two purchase branches, so it is set
                ' here to cover weaving and finishing as well.
                showpaymnt()
                oneparty = True
            End If
        End If

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        ' The empty loop leaves ind at the last selected index. Only an empty party box is filled,
        ' so the first row selected in an all-party listing fixes the party, and later selections
        ' do not replace it while the box holds text.
        index = ListView1.SelectedIndices

        For Each ind In index
        Next

        If cmbnam.Text = "" Then
            cmbnam.Text = ListView1.Items.Item(ind).SubItems(1).Text
            purnam = cmbnam.Text
        End If


    End Sub

    ''' <summary>
    ''' Unlike the other process handlers, this one also calls lod_fid, after finnm.
    ''' </summary>
    Private Sub rdofinishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdofinishing.CheckedChanged
        loadchno()

        loadPID()


        Label77.Visible = False
        Label24.Visible = False
        txtsec.Visible = False
        If rdoweavr.Checked = True Then
            RadioButton5.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then
            RadioButton5.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked = True Then
            RadioButton5.Text = "Purchaser Payment"
        ElseIf rdofinishing.Checked = True Then
            RadioButton5.Text = "Finisher Payment"

        End If
        finnm()
        lod_fid()

    End Sub

    ''' <summary>
    ''' Shows the finishing-type label and combo only while finishing is the checked process, and
    ''' hides them otherwise.
    ''' </summary>
    Function finnm()
        If rdofinishing.Checked = True Then
            lablfintyp.Visible = True

            cmbIfintyp.Visible = True

        Else
            lablfintyp.Visible = False

            cmbIfintyp.Visible = False


        End If
    End Function
    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ' Checking the opening balance option puts the fixed memo text Opn.Balance in txtDdno.
        ' Unchecking clears both the amount and the memo, so a typed amount is lost when switching
        ' back.
        If RadioButton6.Checked = True Then
            txtDdno.Text = "Opn.Balance"
            Panel1.BackColor = Color.LightSteelBlue

        Else
            Panel1.BackColor = Color.MediumAquamarine
            txtAmt.Text = ""
            txtDdno.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns True after a warning when a payment with the memo number in txtDdno already exists.
    ''' With no matching row, ExecuteScalar gives Nothing and the function ends without a Return,
    ''' yielding False; a database error is swallowed and also yields False.
    ''' </summary>
    Function check() As Boolean

        Try
            Dim data As String

            Dim s As String = "select ddno from  payments where  ddno = @ddno"
            Dim cmd As New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@ddno", txtDdno.Text)
            data = cmd.ExecuteScalar
            If data = Nothing Then


            Else

                MsgBox("This Memo no allready exist ", MsgBoxStyle.Information, "Selection Error")
                txtDdno.Focus()

                Return True
            End If
        Catch ex As Exception

        End Try
    End Function
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click


        ' In Visual Basic, comparing a String to Nothing with = is also true for empty text, so
        ' each check here rejects a blank field. The checks run in screen order, and the first
        ' blank field gets focus.
        If cmbnam.Text = Nothing Then
            MsgBox("Please Select contractor Id", MsgBoxStyle.Information, "Selection Error")
            cmbnam.Focus()

            Exit Sub
        End If
        If cmbbilno.Text = Nothing Or cmbbilno.Text = "" Then
            MsgBox("Please Select  Bill No", MsgBoxStyle.Information, "Selection Error")
            cmbbilno.Focus()

            Exit Sub
        End If
        If txtAmt.Text = Nothing Then
            MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")
            txtAmt.Focus()

            Exit Sub
        End If
        If txtDdno.Text = Nothing Then
            MsgBox("Please Fill the Value in Dd/check/cashMamo Field", MsgBoxStyle.Information, "Selection Error")
            txtDdno.Focus()

            Exit Sub
        End If
        showdata()
    End Sub


    ''' <summary>
    ''' lastddno ends as the ddno of the final row the reader returns. The query orders by numeric value,
    ''' so this is the largest value.
    ''' </summary>
    Function next_memono() As Boolean

        Try

            Dim p As Integer = 0
            ' Adding 0 makes MySQL sort ddno numerically, so 9, 10 and 12 come back in that order
            ' rather than 10, 12, 9 as text. The loop keeps the last value, and txtDdno becomes
            ' 13.
            Dim s As String = "select ddno from payments order by ddno + 0"
            Dim cmd As New MySqlCommand(s, con)
            Dim reader As MySqlDataReader

            Dim lastddno As String


            reader = cmd.ExecuteReader

            Try
                While reader.Read

                    lastddno = reader.GetValue(0)


                End While
                reader.Close()
                Try
                    ' Adding 1 converts the text to a number. When the last memo is not numeric
                    ' the conversion throws, and the box gets the last memo unchanged.
                    txtDdno.Text = lastddno + 1
                Catch ex As Exception
                    txtDdno.Text = lastddno
                End Try


            Catch ex As Exception
                reader.Close()
            End Try


        Catch ex As Exception
            MsgBox("Error in memo no number", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Appends one row to listPayEntry with the date, bill, party, memo, signed amount, bank,
    ''' process name, the date again, and remarks. i must equal the current row count, because the
    ''' row is added with Items.Add and its subitems are then reached through Items(i); btnremove
    ''' keeps i in step.
    ''' </summary>
    Function showdata() As Boolean

        ' If no process button is checked, process keeps the value from an earlier call.
        If RadioButton3.Checked = True Then
            process = "Purchase Carpet"

        ElseIf RadioButton2.Checked = True Then
            process = "Purchase Material"
        ElseIf rdoweavr.Checked = True Then
            process = "Weaving"

        ElseIf rdofinishing.Checked = True Then
            process = "Finishing"

        End If


        Dim amt As String = txtAmt.Text
        ' Any choice other than Dr, including an empty box, stores the amount negated. A
        ' non-numeric amount makes the negation throw, which stops the method before any row is
        ' added.
        If cmbdrcr.Text <> "Dr" Then
            Try
                amt = -txtAmt.Text
            Catch ex As Exception
                MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")
                txtAmt.Focus()
                Return False
            End Try
        End If

        listPayEntry.Items.Add(DateTimePicker2.Text)
        listPayEntry.Items(i).SubItems.Add(cmbbilno.Text)
        listPayEntry.Items(i).SubItems.Add(cmbnam.Text)
        listPayEntry.Items(i).SubItems.Add(txtDdno.Text)
        If cmbdrcr.Text = "Dr" Then
            listPayEntry.Items(i).SubItems.Add(txtAmt.Text)
        Else
            ' Unary minus converted the text to a number above, so "500" is queued as -500 for Cr.
            listPayEntry.Items(i).SubItems.Add(amt)

        End If
        listPayEntry.Items(i).SubItems.Add(txtBankName.Text)
        listPayEntry.Items(i).SubItems.Add(process)
        listPayEntry.Items(i).SubItems.Add(DateTimePicker2.Text)
        ' Remarks are replaced by Amount Return only when both CheckBox1 and CheckBox3 are
        ' checked; every other combination keeps the typed remarks.
        If CheckBox1.Checked = False Then

            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        ElseIf CheckBox3.Checked = True Then
            listPayEntry.Items(i).SubItems.Add("Amount Return")
        Else
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        End If
        i = i + 1

    End Function

    ''' <summary>
    ''' Removes the last selected row, or does nothing when no row is selected. It also lowers i so
    ''' the next showdata call still adds at the end of the list.
    ''' </summary>
    Private Sub btnremove_Click(sender As System.Object, e As System.EventArgs) Handles btnremove.Click

        ' ind is taken from listPayEntry's current selection before the row is removed.
        index = listPayEntry.SelectedIndices
        If index.Count = 0 Then Exit Sub
        For Each ind In index
        Next
        listPayEntry.Items.RemoveAt(ind)
        i = i - 1
    End Sub

    Private Sub listPayEntry_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listPayEntry.SelectedIndexChanged
        ' Keeps the shared index and ind fields in step with listPayEntry's selection; the empty
        ' loop leaves ind at the last selected index.
        index = listPayEntry.SelectedIndices

        For Each ind In index
        Next

    End Sub

    Private Sub txtAmt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmt.KeyPress

        ' Only letters are blocked. Digits, signs, symbols and control keys pass, so text such as
        ' 1..2 can still reach showdata, where only the negation on the Cr path rejects it.
        If System.Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAmt_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAmt.TextChanged
    End Sub

End Class
