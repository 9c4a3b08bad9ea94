' Builds Excel packing-list reports from the rows of the PackingList ListView, using Excel
' interop. Each builder opens a template workbook under the startup folder, fills header cells
' from the form's text boxes and the shared company details, then writes one sheet row per list
' item. Items are grouped by the roll number in their first column: consecutive items with the
' same value share one roll label, and a change of value leaves a spacer row. Each item's area
' comes from TORVAVIK.components.calculateArea, which the code calls and then reads back through
' the shared cAREA field, so the call must come before that read and before the multiplication by
' piece count. Both builders make Excel visible, save a timestamped copy and release the COM
' references, while the Button14 handler picks which report runs from the option buttons.
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the Pack_CP template with one row per item from row 9 and a blank row between roll
    ''' groups. A grand-total row follows, then the company name and a signature line further down.
    ''' </summary>
    Public Function pack_cp()
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        Dim TEMP_format As String
        Dim TEMP_last_roll As String
        Dim i As Integer, TEMP_total_rolls As Integer
        Dim TEMP_MtrFt As String, TEMP_Size As String
        Dim X As Integer
        Dim j As String, TEMP_cell As Double
        Dim TEMP_amt As Decimal
        Dim TEMP_row_cnt As Integer
        Dim TEMP_totalAmt As Decimal
        Dim TEMP_Area As String
        Dim TEMP_RollCnt As Integer
        Dim TEMP_Pcs As Integer
        Dim TEMP_TotalRateQty As Integer, TEMP_Cr_Areamt As Decimal, OrdSheetNo As Integer
        xlApp = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Pack_CP.xlsx")
        xlWorkSheet1 = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet1.Cells(1, 1) = TORVAVIK.components.CompanyNam
        xlWorkSheet1.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
        xlWorkSheet1.Cells(7, 3) = txtpakno.Text 'packing list #
        xlWorkSheet1.Cells(6, 3) = txtConsignee.Text 'Consignee
        xlWorkSheet1.Cells(7, 5) = Pkdat.Text
        xlWorkSheet1.Cells(8, 1) = "Rol No"
        xlWorkSheet1.Cells(8, 2) = "S No"
        xlWorkSheet1.Cells(8, 10) = "HSN Code"
        ' An empty list makes Items(0) throw; the catch stores 0, which VB turns into the string
        ' "0", so the range cell then reads "0 To 0".
        Try
            TEMP_format = PackingList.Items(0).Text
        Catch ex As Exception
            TEMP_format = 0
        End Try 'ID start
        Try
            TEMP_last_roll = PackingList.Items(PackingList.Items.Count - 1).Text
        Catch ex As Exception
            TEMP_last_roll = 0
        End Try  'id end
        xlWorkSheet1.Cells(7, 8) = TEMP_format + " To " + TEMP_last_roll

        TEMP_row_cnt = 0
        ' j holds the current group's roll number as a string and is compared with each item's
        ' first column to detect a group change.
        j = 0
        TEMP_amt = 0
        TEMP_Cr_Areamt = 0
        TEMP_totalAmt = 0
        OrdSheetNo = 1
        TEMP_RollCnt = 0
        TEMP_Area = 0
        TEMP_total_rolls = 0
        TEMP_cell = 0
        TEMP_Pcs = 0
        TEMP_TotalRateQty = 0
        ' i is the sheet row; data starts at row 9, under the headers written into row 8.
        i = 9
        For X = 0 To PackingList.Items.Count - 1
            If X = 0 Then
                TEMP_RollCnt = TEMP_RollCnt + 1

                j = PackingList.Items(X).SubItems(0).Text
                xlWorkSheet1.Cells(i, 1) = PackingList.Items(X).SubItems(0).Text
            Else
                ' Only consecutive equal roll numbers merge, so a roll number that comes back
                ' after a different one starts a new group.
                If j = PackingList.Items(X).SubItems(0).Text Then
                    xlWorkSheet1.Cells(i, 1) = ""
                Else  'group
                    TEMP_Cr_Areamt = 0
                    ' Closes the previous group by folding its piece count and area into the
                    ' running totals before the per-group counters are reset.
                    TEMP_total_rolls = TEMP_total_rolls + TEMP_TotalRateQty
                    TEMP_TotalRateQty = 0
                    TEMP_cell = TEMP_cell + TEMP_Area

                    TEMP_RollCnt = 1
                    TEMP_Area = 0

                    ' This extra increment, on top of the one at the end of each item, leaves an
                    ' empty spacer row before the new group's first row.
                    i = i + 1
                    j = PackingList.Items(X).SubItems(0).Text
                    xlWorkSheet1.Cells(i, 1) = PackingList.Items(X).SubItems(0).Text
                End If
            End If
            ' RadioButton1 takes column 2 from subitem 5 instead of subitem 17.
            If RadioButton1.Checked = True Then
                xlWorkSheet1.Cells(i, 2) = PackingList.Items(X).SubItems(5).Text 'Bel no
            Else
                xlWorkSheet1.Cells(i, 2) = PackingList.Items(X).SubItems(17).Text 'Bel no
            End If
            ' The leading apostrophe makes Excel store the value as text, so a code such as 007 is
            ' not turned into the number 7.
            xlWorkSheet1.Cells(i, 3) = "'" & PackingList.Items(X).SubItems(1).Text 'quality
            xlWorkSheet1.Cells(i, 4) = "'" & PackingList.Items(X).SubItems(2).Text 'design
            xlWorkSheet1.Cells(i, 5) = "'" & PackingList.Items(X).SubItems(3).Text 'col
            xlWorkSheet1.Cells(i, 6) = PackingList.Items(X).SubItems(4).Text 'size

            TEMP_MtrFt = PackingList.Items(X).SubItems(14).Text
            TEMP_Size = PackingList.Items(X).SubItems(4).Text 'sizein mtr-ft
            TEMP_Pcs = 0
            ' Implicit conversion from the cell text; non-numeric text throws here, outside any
            ' Try, and ends the export.
            TEMP_Pcs = PackingList.Items(X).SubItems(7).Text

            ' The unit letter in subitem 14 picks the unit name passed to calculateArea, whose
            ' result is read back from cAREA below.
            If TEMP_MtrFt = "M" Then
                TORVAVIK.components.calculateArea(TEMP_Size, "Meter")
            ElseIf TEMP_MtrFt = "F" Then
                TORVAVIK.components.calculateArea(TEMP_Size, "Feet")
            ElseIf TEMP_MtrFt = "Y" Then
                TORVAVIK.components.calculateArea(TEMP_Size, "Yard")
            End If

            xlWorkSheet1.Cells(i, 7) = TEMP_Pcs
            TEMP_TotalRateQty = TEMP_TotalRateQty + TEMP_Pcs
            ' cAREA is overwritten with the line total: for example, a single-piece area of 2.5
            ' with 4 pieces puts 10 in column 8.
            TORVAVIK.components.cAREA = TORVAVIK.components.cAREA * TEMP_Pcs
            xlWorkSheet1.Cells(i, 8) = TORVAVIK.components.cAREA
            Try
                TEMP_amt = 0
                ' 10.764 is square feet per square metre, so feet rows are divided and other rows
                ' multiplied: 10 becomes 107.64 one way and about 0.929 the other. Format rounds
                ' to three decimals and returns text that is converted back to Decimal, so the
                ' totals add rounded values.
                If TEMP_MtrFt = "F" Then
                    TEMP_amt = Format(Convert.ToDouble(TORVAVIK.components.cAREA) / 10.764, "0.000")
                Else
                    ' These headers are rewritten on every non-feet row; a list made only of feet
                    ' rows keeps the template's own header text.
                    xlWorkSheet1.Cells(8, 8) = "Area in   (Sq.Mtr)"
                    xlWorkSheet1.Cells(8, 9) = "Area in   (Sq.Ft)"
                    TEMP_amt = Format(Convert.ToDouble(TORVAVIK.components.cAREA) * 10.764, "0.000")
                End If
                xlWorkSheet1.Cells(i, 9) = TEMP_amt
                TEMP_Cr_Areamt = TEMP_Cr_Areamt + TEMP_amt
                TEMP_totalAmt = TEMP_totalAmt + TEMP_amt

            Catch ex As Exception

            End Try

            Try
                ' An item with fewer subitems throws on SubItems(16); the empty catch lets the
                ' export go on with column 10 left blank.
                xlWorkSheet1.Cells(i, 10) = PackingList.Items(X).SubItems(16).Text

            Catch ex As Exception

            End Try

            OrdSheetNo = OrdSheetNo + 1
            i = i + 1
            ' TEMP_Area is declared String, but VB's + with a string and a Double adds
            ' numerically, and the sum is stored back as text; the addition into TEMP_cell is
            ' numeric in the same way.
            TEMP_Area = TEMP_Area + Convert.ToDouble(TORVAVIK.components.cAREA)

            'group
            If X = PackingList.Items.Count - 1 Then
                ' The last item is never followed by a group change, so its group is folded into
                ' the totals here instead.
                TEMP_total_rolls = TEMP_total_rolls + TEMP_TotalRateQty
                TEMP_cell = TEMP_cell + TEMP_Area
                TEMP_TotalRateQty = 0
            End If
        Next
        'total line
        i = i + 2
        ' i already points past the last item, so adding 2 leaves two empty rows before the grand
        ' total.
        xlWorkSheet1.Cells(i, 3) = "Grand Total"
        xlWorkSheet1.Cells(i, 7) = TEMP_total_rolls & " Pcs"
        ' TEMP_cell sums the column 8 areas, and TEMP_totalAmt sums the converted column 9
        ' figures.
        xlWorkSheet1.Cells(i, 8) = TEMP_cell
        xlWorkSheet1.Cells(i, 9) = TEMP_totalAmt

        i = i + 2
        xlWorkSheet1.Cells(i, 9) = TORVAVIK.components.CompanyNam
        i = i + 2
        xlWorkSheet1.Cells(i, 9) = "Authorised Signatory"

        xlApp.Application.Visible = True
        Try
            ' HH is the 24-hour clock, so a morning and an evening save get different names.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\packing_" & Format(Date.Now, "d_M_yyyy_HH_mm_ss"))
        Catch ex As Exception

        End Try
        ' Quit and Close are never called, so Excel and the workbook stay open for the user after
        ' the references are released.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet1)
    End Function


    ''' <summary>
    ''' Fills the packinglist3 template from row 10 with the same roll grouping as pack_cp. Each
    ''' group's area subtotal goes on the spacer row that follows it, the last group gets a labelled
    ''' Total row with its pieces, and a grand total comes two rows below that.
    ''' </summary>
    Public Function prnt_bel_total2()
        Dim i As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        Dim TEMP_format As String
        Dim TEMP_last_roll As String
        Dim X As Integer
        Dim j As String, TEMP_cell As Decimal, TEMP_total_area As Decimal, TEMP_total_area_foot As Decimal
        Dim TEMP_Cnt As Integer
        Dim TEMP_amt As Decimal
        Dim TEMP_row_cnt As Integer
        Dim TEMP_Size As String
        Dim TEMP_Pcs As Integer
        Dim TEMP_PayRateArea As Decimal
        Dim TEMP_total_rolls As Integer, OrdSheetNo As Integer
        Dim TEMP_MtrFt As String  'sq mtr or ft
        xlApp = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\packinglist3.xls")
        xlWorkSheet1 = xlWorkBook.Worksheets("sheet1")

        xlWorkSheet1.Cells(2, 1) = TORVAVIK.components.CompanyNam
        xlWorkSheet1.Cells(3, 1) = TORVAVIK.components.CompanyAddress1
        xlWorkSheet1.Cells(6, 1) = "INVOICE # : " + txtpakno.Text  'packing list #
        xlWorkSheet1.Cells(6, 6) = "MARKS : " + txtMarksNo.Text
        xlWorkSheet1.Cells(7, 1) = "Buyer Order No. & Date : " + cmbOrderSheetNo.Text + "  " + Orddat.Text
        xlWorkSheet1.Cells(5, 6) = "Date : " + Pkdat.Text
        ' Only RadioButton1 renames the column 2 header, matching its choice of subitem 5 for that
        ' column below.
        If RadioButton1.Checked = True Then
            xlWorkSheet1.Cells(8, 2) = "Carpet No"
        End If
        Try
            TEMP_format = PackingList.Items(0).Text
        Catch ex As Exception
            TEMP_format = 0
        End Try 'ID start
        Try
            TEMP_last_roll = PackingList.Items(PackingList.Items.Count - 1).Text
        Catch ex As Exception
            TEMP_last_roll = 0
        End Try  'id end
        xlWorkSheet1.Cells(7, 6) = "Roll Nos. " + TEMP_format + " To " + TEMP_last_roll

        TEMP_row_cnt = 0
        j = 0
        TEMP_amt = 0
        TEMP_total_area = 0
        TEMP_total_area_foot = 0
        OrdSheetNo = 1
        TEMP_total_rolls = 0
        TEMP_PayRateArea = 0
        TEMP_Cnt = 0
        TEMP_cell = 0
        i = 10
        For X = 0 To PackingList.Items.Count - 1
            If X = 0 Then

                j = PackingList.Items(X).SubItems(0).Text
                xlWorkSheet1.Cells(i, 1) = PackingList.Items(X).SubItems(0).Text
            Else
                If j = PackingList.Items(X).SubItems(0).Text Then
                    xlWorkSheet1.Cells(i, 1) = ""
                Else  'group
                    Try
                        ' TEMP_MtrFt still holds the closing group's last unit here, because it is
                        ' reassigned only later in this iteration; that unit decides the column
                        ' order of the subtotal. This branch never runs at X = 0, so the variable
                        ' is always set before it is read.
                        If TEMP_MtrFt = "F" Then
                            ' The subtotal is written on row i, which is the spacer row, before i
                            ' moves on to the new group.
                            xlWorkSheet1.Cells(i, 8) = Format(TEMP_PayRateArea, "0.00")
                            xlWorkSheet1.Cells(i, 9) = Format(TEMP_total_area, "0.00")
                        Else
                            xlWorkSheet1.Cells(i, 8) = Format(TEMP_total_area, "0.00")
                            xlWorkSheet1.Cells(i, 9) = Format(TEMP_PayRateArea, "0.00")
                        End If
                    Catch ex As Exception

                    End Try

                    TEMP_total_area = 0
                    ' TEMP_Cnt and TEMP_cell carry the grand totals of pieces and native area, and
                    ' the per-group sums are then cleared.
                    TEMP_Cnt = TEMP_Cnt + TEMP_total_rolls
                    TEMP_cell = TEMP_cell + TEMP_PayRateArea

                    TEMP_total_rolls = 0

                    TEMP_PayRateArea = 0
                    i = i + 1
                    j = PackingList.Items(X).SubItems(0).Text
                    xlWorkSheet1.Cells(i, 1) = PackingList.Items(X).SubItems(0).Text
                End If

            End If
            TEMP_Pcs = 0
            If RadioButton1.Checked = True Then
                xlWorkSheet1.Cells(i, 2) = PackingList.Items(X).SubItems(5).Text 'Bel no
            Else
                xlWorkSheet1.Cells(i, 2) = PackingList.Items(X).SubItems(17).Text 'Bel no
            End If
            xlWorkSheet1.Cells(i, 3) = "'" & PackingList.Items(X).SubItems(1).Text 'quality
            xlWorkSheet1.Cells(i, 4) = PackingList.Items(X).SubItems(2).Text 'design
            xlWorkSheet1.Cells(i, 5) = PackingList.Items(X).SubItems(3).Text 'col
            xlWorkSheet1.Cells(i, 6) = PackingList.Items(X).SubItems(4).Text 'size

            TEMP_MtrFt = PackingList.Items(X).SubItems(14).Text
            TEMP_Size = PackingList.Items(X).SubItems(4).Text 'sizein mtr-ft
            If TEMP_MtrFt = "M" Then
                TORVAVIK.components.calculateArea(TEMP_Size, "Meter")
            ElseIf TEMP_MtrFt = "F" Then
                TORVAVIK.components.calculateArea(TEMP_Size, "Feet")
            ElseIf TEMP_MtrFt = "Y" Then
                TORVAVIK.components.calculateArea(TEMP_Size, "Yard")
            End If

            TEMP_Pcs = PackingList.Items(X).SubItems(7).Text
            xlWorkSheet1.Cells(i, 7) = TEMP_Pcs
            TORVAVIK.components.cAREA = TORVAVIK.components.cAREA * TEMP_Pcs
            TEMP_total_rolls = TEMP_total_rolls + TEMP_Pcs

            ' Feet rows put the native area in column 8 and the divided figure in column 9; other
            ' rows put the multiplied figure in column 8 and the native area in column 9. So 6
            ' from a metre row and 64.584 from a feet row both show as 64.58 and 6.00.
            If TEMP_MtrFt = "F" Then
                Try
                    TEMP_amt = 0
                    TEMP_amt = Format(Convert.ToDouble(TORVAVIK.components.cAREA) / 10.764, "0.000")
                    xlWorkSheet1.Cells(i, 8) = Format(TORVAVIK.components.cAREA, "0.00")
                    xlWorkSheet1.Cells(i, 9) = Format(TEMP_amt, "0.00")
                    ' Both receive the same amount, but TEMP_total_area is cleared at every group
                    ' change, while TEMP_total_area_foot runs over the whole list for the grand
                    ' total.
                    TEMP_total_area = TEMP_total_area + TEMP_amt
                    TEMP_total_area_foot = TEMP_total_area_foot + TEMP_amt
                Catch ex As Exception

                End Try
            Else
                Try
                    TEMP_amt = 0
                    TEMP_amt = Format(Convert.ToDouble(TORVAVIK.components.cAREA) * 10.764, "0.000")
                    xlWorkSheet1.Cells(i, 8) = Format(TEMP_amt, "0.00")
                    xlWorkSheet1.Cells(i, 9) = Format(TORVAVIK.components.cAREA, "0.00")
                    TEMP_total_area = TEMP_total_area + TEMP_amt
                    TEMP_total_area_foot = TEMP_total_area_foot + TEMP_amt
                Catch ex As Exception

                End Try
            End If
            OrdSheetNo = OrdSheetNo + 1
            i = i + 1
            ' TEMP_PayRateArea sums the native cAREA values of the current group.
            TEMP_PayRateArea = TEMP_PayRateArea + TORVAVIK.components.cAREA
            ' The final group's Total row sits directly after its last item and also shows the
            ' pieces; earlier groups get only area figures on their spacer rows.
            If X = PackingList.Items.Count - 1 Then
                xlWorkSheet1.Cells(i, 2) = "Total"
                xlWorkSheet1.Cells(i, 7) = TEMP_total_rolls & " Pcs"
                If TEMP_MtrFt = "F" Then
                    xlWorkSheet1.Cells(i, 8) = Format(TEMP_PayRateArea, "0.00")
                    xlWorkSheet1.Cells(i, 9) = Format(TEMP_total_area, "0.00")
                Else
                    xlWorkSheet1.Cells(i, 8) = Format(TEMP_total_area, "0.00")
                    xlWorkSheet1.Cells(i, 9) = Format(TEMP_PayRateArea, "0.00")
                End If
                TEMP_Cnt = TEMP_Cnt + TEMP_total_rolls
                TEMP_cell = TEMP_cell + TEMP_PayRateArea
            End If
        Next

        'total line
        i = i + 2
        xlWorkSheet1.Cells(i, 3) = "Grand Total"
        xlWorkSheet1.Cells(i, 7) = TEMP_Cnt & " Pcs"
        ' The grand-total column order follows the unit of the last item in the list.
        If TEMP_MtrFt = "F" Then
            xlWorkSheet1.Cells(i, 8) = Format(TEMP_cell, "0.00")
            xlWorkSheet1.Cells(i, 9) = Format(TEMP_total_area_foot, "0.00")
        Else
            xlWorkSheet1.Cells(i, 8) = Format(TEMP_total_area_foot, "0.00")
            xlWorkSheet1.Cells(i, 9) = Format(TEMP_cell, "0.00")
        End If
        xlApp.Application.Visible = True
        Try
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\packing_" & Format(Date.Now, "d_M_yyyy_HH_mm_ss"))
        Catch ex As Exception

        End Try
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet1)
    End Function


    Private Sub txtPackingListno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the buyer list closes, so Focus runs only afterwards.
    ''' </summary>
    Private Sub btnShowBuyerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowBuyerInfo.Click
        Dim _Form As New BuyerList
        _Form.ShowDialog()
        _Form.Focus()
    End Sub

    Private Sub txtCarpetNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim _Form As New Invice
        _Form.ShowDialog()
        _Form.Focus()
    End Sub

    Private Sub Panel11_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel11.Paint

    End Sub

    ''' <summary>
    ''' Hides the options panel without running any report.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        Panel14.Visible = False
    End Sub

    ''' <summary>
    ''' The first checked branch wins, so the RadioButton4-with-CheckBox1 case has to be tested
    ''' before the plain RadioButton4 case or it would never be reached. Panel14 is hidden only
    ''' after the first two branches.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        If RadioButton2.Checked = True Or RadioButton1.Checked = True Then
            SendToExcel()
            Panel14.Visible = False
        ElseIf RadioButton3.Checked = True Then
            prnt_bel_total2()
            Panel14.Visible = False
        ElseIf RadioButton6.Checked = True Then
            ' lod_buyer_data runs before print_weight.
            lod_buyer_data()

            print_weight()
        ElseIf RadioButton5.Checked = True Then
            pack_cp()
        ElseIf RadioButton4.Checked = True And CheckBox1.Checked = True Then
            prnt_toexcl()
        ElseIf RadioButton4.Checked = True Then
            prnt_toexcl2()
        End If


    End Sub

End Class
