' Fills ListView3 with finishing records for the id and osno chosen on the form, keeping only
' issue dates between Datfrom and Datto, and ends the list with a highlighted totals row.
' prnt_details then copies those rows into an Excel template and saves a copy with a timestamped
' name. The report table is picked by finishing type. Each row is enriched from rawstock or
' finishedstock through the second connection con1, and quantity and amount totals build up as
' rows are added. lod_by_odr_type_id must run before prnt_details or prnt_sumry, because both read
' ListView3 by the fixed subitem positions it sets, while the remaining handlers open other forms,
' toggle panels and filter keystrokes.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses, such as the one on ComboBox6, can attach to
    ''' them; other members of the class use them directly.
    ''' </summary>
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Rebuilds ListView3 from scratch and returns no value, so it is called only for its side
    ''' effects. It expects con to be open already, since it runs readers on con without opening it,
    ''' and con1 to be closed, since it opens con1 once per row. Each completed data row ends with
    ''' 13 subitems (0 to 12), and the totals row uses the same layout, which prnt_details relies
    ''' on.
    ''' </summary>
    Public Function lod_by_odr_type_id()
        Dim lsv1 As New List(Of String)
        ListView3.Items.Clear()
        Dim defAREA As Decimal = 0.0
        Dim amt As Decimal = 0.0
        Dim rmtr As Decimal = 0.0
        Dim baleno As String
        Dim tget_tblname As String = ""
        Dim tget_qry As String
        Dim tgcmd As New MySqlCommand
        Dim tgstk, mycmd1, mycmd2 As MySql.Data.MySqlClient.MySqlCommand
        Dim tgrdr, rdr1, rddr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim isRaw As Boolean
        ' The chosen finishing type selects the table, and the stored tablename gets the prefix
        ' "finishing". If several rows match, the last one read wins; if none match, tget_tblname
        ' stays empty and the next query fails.
        tget_qry = "select tablename from finishingtype where finishingname=@finishingname"
        tgstk = New MySqlCommand(tget_qry, con)
        tgstk.Parameters.AddWithValue("@finishingname", cmbfntyp.Text)
        tgrdr = tgstk.ExecuteReader
        While tgrdr.Read
            tget_tblname = "finishing" & tgrdr.GetString(0)
        End While
        tgrdr.Close()
        mycmd1 = New MySqlCommand
        Dim tot_isu, i, j As Integer
        Dim ftaken, rechar As String
        tot_isu = 0
        i = 0
        ' A table name cannot be a parameter, so it is concatenated and only id and osno are
        ' bound. The distinct issue dates are then tested in memory with CheckGreaterMonth against
        ' both ends of the Datfrom to Datto range.
        ftaken = "select distinct(issuedat) from " & tget_tblname & " where id=@id and osno=@osno order by issuedat"
        mycmd1 = New MySqlCommand(ftaken, con)
        mycmd1.Parameters.AddWithValue("@id", cmbid.Text)
        mycmd1.Parameters.AddWithValue("@osno", cmbodrno.Text)
        rdr1 = mycmd1.ExecuteReader
        While rdr1.Read
            If CheckGreaterMonth(Datfrom.Text, rdr1.GetValue(0)) = True And CheckGreaterMonth(rdr1.GetValue(0), Datto.Text) = True Then
                lsv1.Add(rdr1.GetString(0))
            End If
        End While
        rdr1.Close()
        Dim k As Integer

        Dim str1 As String
        ' Bubble sort that uses CheckGreaterMonth as the ordering test. Adjacent dates are swapped
        ' whenever CheckGreaterMonth(earlier slot, later slot) returns False, so the list ends in
        ' that test's order, not in the text order from "order by issuedat". For example, three
        ' dates take two passes, with 2 and then 1 comparisons.
        For i = 1 To lsv1.Count - 1
            For j = 1 To lsv1.Count - i
                If CheckGreaterMonth(lsv1.Item(j - 1), lsv1.Item(j)) = True Then
                Else
                    str1 = lsv1.Item(j)
                    lsv1.Item(j) = lsv1.Item(j - 1)
                    lsv1.Item(j - 1) = str1
                End If
            Next
        Next
        ' i is reused as the ListView row index across all dates, so it is not reset inside the k
        ' loop. After the loop it equals the number of data rows and so points at the totals row.
        i = 0
        j = 0
        For k = 0 To lsv1.Count - 1
            isRaw = False
            ' Every record issued on this date for the same id and osno becomes one ListView row,
            ' in the order the reader returns them.
            rechar = "select * from " & tget_tblname & " where issuedat=@issuedat and id=@id and osno=@osno"
            mycmd1 = New MySqlCommand(rechar, con)
            mycmd1.Parameters.AddWithValue("@issuedat", lsv1.Item(k))
            mycmd1.Parameters.AddWithValue("@id", cmbid.Text)
            mycmd1.Parameters.AddWithValue("@osno", cmbodrno.Text)
            rdr1 = mycmd1.ExecuteReader
            Try
            While rdr1.Read
                baleno = ""
                ' Subitem 0 is record column 6 and subitem 1 is column 2, which is also the bale
                ' number used for the stock lookups.
                ListView3.Items.Add(rdr1.GetString(6))
                ListView3.Items(i).SubItems.Add(rdr1.GetString(2))
                baleno = rdr1.GetString(2)
                ' con1 is opened per row so this nested reader can run while rdr1 is still open on
                ' con, because a MySqlConnection allows only one open reader at a time.
                con1.Open()
                Dim rstk As String = "select * from rawstock where baleno=@baleno"
                mycmd2 = New MySqlCommand(rstk, con1)
                mycmd2.Parameters.AddWithValue("@baleno", baleno)
                rddr3 = mycmd2.ExecuteReader
                ' This check records whether the bale exists in rawstock. Otherwise
                ' finishedstock is read instead.
                If rddr3.Read Then
                    isRaw = True
                End If
                ' When rawstock has no match, the reader is replaced by one on finishedstock. If
                ' that also has no row, the GetString calls below throw and the catch writes three
                ' "-" cells instead. Reusing the mycmd1 variable here does not disturb rdr1, which
                ' was already obtained from the earlier command object.
                If isRaw = False Then
                    rddr3.Close()
                    rstk = "select * from finishedstock where baleno=@baleno"
                    mycmd1 = New MySqlCommand(rstk, con1)
                    mycmd1.Parameters.AddWithValue("@baleno", baleno)
                    rddr3 = mycmd1.ExecuteReader
                    If rddr3.Read Then
                    End If
                    isRaw = False
                End If
                isRaw = False
                Try
                    ' Stock columns 2, 3 and 5 become subitems 2 to 4. Both paths close rddr3 and
                    ' con1 so that the next row can open con1 again.
                    ListView3.Items(i).SubItems.Add(rddr3.GetString(2))
                    ListView3.Items(i).SubItems.Add(rddr3.GetString(3))
                    ListView3.Items(i).SubItems.Add(rddr3.GetString(5))
                    rddr3.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(i).SubItems.Add("-")
                    ListView3.Items(i).SubItems.Add("-")
                    ListView3.Items(i).SubItems.Add("-")
                    rddr3.Close()
                    con1.Close()
                End Try
                ' nCells marks where the two type-specific cells start, so the catch can pad the
                ' row to exactly two cells however far the try got.
                Dim nCells As Integer = ListView3.Items(i).SubItems.Count
                Try
                    ' The six named types copy record columns 10 and 11 directly and add column 11
                    ' to rmtr. The string is converted to Decimal implicitly, so a non-numeric
                    ' value throws and the catch pads the row.
                    If cmbfntyp.Text = "BINDING" Then
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(11))
                        rmtr += rdr1.GetString(11)
                    ElseIf cmbfntyp.Text = "KHATTI" Then
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(11))
                        rmtr += rdr1.GetString(11)
                    ElseIf cmbfntyp.Text = "CHARA" Then
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(11))
                        rmtr += rdr1.GetString(11)
                    ElseIf cmbfntyp.Text = "CHUNAN" Then
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(11))
                        rmtr += rdr1.GetString(11)
                    ElseIf cmbfntyp.Text = "THOKAI" Then
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(11))
                        rmtr += rdr1.GetString(11)
                    ElseIf cmbfntyp.Text = "REPAIR" Then
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(11))
                        rmtr += rdr1.GetString(11)
                    Else
                        ' Any other type writes column 10 and an area from calculateArea, which
                        ' leaves its result in the shared field cAREA. Column 4 picks the unit:
                        ' "M" for Meter, "F" for Feet, and anything else Yard. The rounded text is
                        ' what gets added to rmtr.
                        ListView3.Items(i).SubItems.Add(rdr1.GetString(10))
                        If rdr1.GetString(4) = "M" Then
                            calculateArea(rdr1.GetString(10), "Meter")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf rdr1.GetString(4) = "F" Then
                            calculateArea(rdr1.GetString(10), "Feet")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(rdr1.GetString(10), "Yard")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                        rmtr += Format(cAREA, "0.00")
                    End If
                Catch ex As Exception
                    ' Example: if column 10 was added but column 11 failed, Count is nCells+1, so
                    ' only "-" is added; if nothing was added, both "" and "-" are added.
                    If ListView3.Items(i).SubItems.Count < nCells + 1 Then ListView3.Items(i).SubItems.Add("")
                    If ListView3.Items(i).SubItems.Count < nCells + 2 Then ListView3.Items(i).SubItems.Add("-")
                End Try
                ' Subitems 7, 8 and 9 are record columns 14, 12 and 15; column 12 is also the
                ' multiplier in the amount below.
                ListView3.Items(i).SubItems.Add(rdr1.GetString(14))
                ListView3.Items(i).SubItems.Add(rdr1.GetString(12))
                ListView3.Items(i).SubItems.Add(rdr1.GetString(15))
                ' For the named types the amount is column 11 times column 12, rounded to two
                ' places. For example, "2.5" and "40" give 100.00, which is both shown and added
                ' to amt.
                If cmbfntyp.Text = "BINDING" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00"))

                    amt += Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00")

                ElseIf cmbfntyp.Text = "KHATTI" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00"))

                    amt += Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00")

                ElseIf cmbfntyp.Text = "CHARA" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00"))

                    amt += Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00")

                ElseIf cmbfntyp.Text = "CHUNAN" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00"))

                    amt += Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00")

                ElseIf cmbfntyp.Text = "THOKAI" Then

                    ListView3.Items(i).SubItems.Add(Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00"))

                    amt += Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00")

                ElseIf cmbfntyp.Text = "REPAIR" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00"))

                    amt += Format(CDbl(rdr1.GetString(11)) * CDbl(rdr1.GetString(12)), "0.00")
                Else
                    ' Other types multiply cAREA, as set by the calculateArea call above, by
                    ' column 12.
                    defAREA = cAREA * CDbl(rdr1.GetString(12))

                    ' A column 3 value of 1 shows 0 and adds nothing. Otherwise the area amount is
                    ' shown, added to amt, and counted in trec, which the totals row reports as
                    ' received.
                    If CDbl(rdr1.GetString(3)) = 1 Then
                        ListView3.Items(i).SubItems.Add("0")
                        amt = amt + 0
                    Else
                        ListView3.Items(i).SubItems.Add(Format(defAREA, "0.00"))
                        trec += 1
                        amt += Format(defAREA, "0.00")

                    End If

                End If
                ' Subitem 11 repeats the selected id and subitem 12 is record column 7.
                ListView3.Items(i).SubItems.Add(cmbid.Text)

                ListView3.Items(i).SubItems.Add(rdr1.GetString(7))
                i += 1
                ' tot_isu counts issued pieces for the totals row.
                tot_isu += 1
            End While
            Finally
                ' Runs even when a row throws, so con1 is left closed and rdr1 released before the
                ' next date's query reuses con.
                If rddr3 IsNot Nothing AndAlso Not rddr3.IsClosed Then rddr3.Close()
                If con1.State <> System.Data.ConnectionState.Closed Then con1.Close()
                rdr1.Close()
            End Try
        Next
        ' The totals row goes in at index i, which equals the data row count. Its cells line up
        ' with the data columns: subitem 6 holds rmtr under the area or quantity column and
        ' subitem 10 holds amt under the amount column. For example, 10 issued rows with trec at 4
        ' give Isu.10, Rec.4, Bal.6.
        ListView3.Items.Add("-")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add("Tot.Pcs")
        ListView3.Items(i).SubItems.Add("Isu." & tot_isu)
        ListView3.Items(i).SubItems.Add("Rec." & trec)
        ListView3.Items(i).SubItems.Add("Bal." & tot_isu - trec)
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(rmtr)
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(amt)
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")

    End Function

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the current ListView3 rows to Excel through prnt_details.
    ''' </summary>
    Private Sub Button20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        prnt_details()
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reads row 0 before looping, so an empty ListView3 throws here. lst3 holds Integers, so the
    ''' subitem 7 text is converted on each add and must be numeric.
    ''' </summary>
    Public Function prnt_sumry()
        Dim lst1, lst2 As New List(Of String)
        Dim i, j, cnt, k As Integer
        Dim lst11, lst22 As String
        Dim lst3 As New List(Of Integer)
        Dim tot_amt, tot_rmtr, tot_rec_bl As Object
        i = 0
        tot_amt = 0
        tot_rec_bl = 0
        tot_rmtr = 0
        lst11 = ListView3.Items(i).SubItems(2).Text
        lst22 = ListView3.Items(i).SubItems(3).Text
        Dim lst33 As String = ListView3.Items(i).SubItems(7).Text
        lst1.Add(lst11)
        lst2.Add(lst22)
        lst3.Add(lst33)
        j = 0
        k = 0
        ' Each row is compared only with the most recently kept entry at index j. A row is
        ' appended when subitems 2 and 3 both differ from that entry while subitem 7 matches it.
        For i = 0 To ListView3.Items.Count - 1
            lst11 = ListView3.Items(i).SubItems(2).Text
            lst22 = ListView3.Items(i).SubItems(3).Text
            lst33 = ListView3.Items(i).SubItems(7).Text
            If lst1.Item(j) <> ListView3.Items(i).SubItems(2).Text And lst2.Item(j) <> ListView3.Items(i).SubItems(3).Text And lst3.Item(j) <> ListView3.Items(i).SubItems(7).Text Then
            Else
                If lst1.Item(j) <> ListView3.Items(i).SubItems(2).Text And lst2.Item(j) <> ListView3.Items(i).SubItems(3).Text Then

                    lst1.Add(ListView3.Items(i).SubItems(2).Text)
                    lst2.Add(ListView3.Items(i).SubItems(3).Text)
                    lst3.Add(ListView3.Items(i).SubItems(7).Text)
                    j = j + 1
                End If
            End If
        Next
        ' lst11, lst22 and lst33 still hold the last row's values. So this loop sums subitems 5
        ' and 9, and counts rows in tot_amt, only for rows equal to that last row on subitems 2, 3
        ' and 7.
        For cnt = 0 To ListView3.Items.Count - 1
            If lst11 = ListView3.Items(cnt).SubItems(2).Text And lst22 = ListView3.Items(cnt).SubItems(3).Text And lst33 = ListView3.Items(cnt).SubItems(7).Text Then
                tot_rec_bl = tot_rec_bl + ListView3.Items(cnt).SubItems(5).Text
                tot_rmtr = tot_rmtr + ListView3.Items(cnt).SubItems(9).Text
                tot_amt += 1
            End If
        Next

    End Function
    ''' <summary>
    ''' Stops with a message when the list is empty. Otherwise it opens the FinlDet.xls template
    ''' from the Common Files folder under the startup path and writes the company header into
    ''' column A, rows 1 to 6. From row 9 it writes one sheet row per ListView3 row, with a running
    ''' serial in column A and subitems 0 to 12 in columns B to N, so every exported row, totals
    ''' included, needs 13 subitems.
    ''' </summary>
    Function prnt_details()
        'Counting List
        If ListView3.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
            Exit Function 'End if there is no data in list
        Else
        End If

        Dim objExcelApplication As Microsoft.Office.Interop.Excel.Application
        Dim objExcelBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objExcelSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim i, g As Integer
        Try
            objExcelApplication = New Microsoft.Office.Interop.Excel.Application
            objExcelBook = objExcelApplication.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\FinlDet.xls")
            objExcelSheet = objExcelBook.Worksheets("sheet1")
            objExcelSheet.Cells(1, 1) = CompanyNam
            objExcelSheet.Cells(2, 1) = CompanyAddress1
            objExcelSheet.Cells(4, 1) = "Reports Of " & cmbfntyp.Text
            objExcelSheet.Cells(5, 1) = "From " & Datfrom.Text & " To " & Datto.Text
            objExcelSheet.Cells(6, 1) = cmbid.Text
            g = 9
            For i = 0 To ListView3.Items.Count - 1
                objExcelSheet.Cells(g, 1) = i + 1
                objExcelSheet.Cells(g, 2) = ListView3.Items(i).SubItems(0).Text
                ' A leading apostrophe makes Excel store the cell as text, so subitems 1, 2, 5 and
                ' 7 keep their exact form, such as leading zeros, instead of being parsed as
                ' numbers.
                objExcelSheet.Cells(g, 3) = "'" & ListView3.Items(i).SubItems(1).Text
                objExcelSheet.Cells(g, 4) = "'" & ListView3.Items(i).SubItems(2).Text
                objExcelSheet.Cells(g, 5) = ListView3.Items(i).SubItems(3).Text
                objExcelSheet.Cells(g, 6) = ListView3.Items(i).SubItems(4).Text
                objExcelSheet.Cells(g, 7) = "'" & ListView3.Items(i).SubItems(5).Text
                objExcelSheet.Cells(g, 8) = ListView3.Items(i).SubItems(6).Text
                objExcelSheet.Cells(g, 9) = "'" & ListView3.Items(i).SubItems(7).Text
                objExcelSheet.Cells(g, 10) = ListView3.Items(i).SubItems(8).Text
                objExcelSheet.Cells(g, 11) = ListView3.Items(i).SubItems(9).Text
                objExcelSheet.Cells(g, 12) = ListView3.Items(i).SubItems(10).Text
                objExcelSheet.Cells(g, 13) = ListView3.Items(i).SubItems(11).Text
                objExcelSheet.Cells(g, 14) = ListView3.Items(i).SubItems(12).Text
                g = g + 1
            Next
            ' Excel is shown before saving so the user sees the filled sheet. The copy is saved
            ' under XL_Report with a name built from the current date and time, and the
            ' underscores keep "/" and ":" out of the file name. Save errors are swallowed, and
            ' releaseObject is called for the three objects only when SaveAs succeeds.
            objExcelApplication.Visible = True
            Try
                objExcelBook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\fin_details_" & Format(Date.Now, "d_M_yyyy H_m_s"), , , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                releaseObject(objExcelApplication)
                releaseObject(objExcelBook)
                releaseObject(objExcelSheet)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Any failure while opening the template or writing cells ends here with this message.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Panel17.Visible = False
    End Sub

    ''' <summary>
    ''' ShowDialog blocks, so Focus runs only after OrderIssRecReport has closed.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        Dim f As New OrderIssRecReport
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Panel13_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Pressing Enter in TextBox2 moves focus to Button15.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button15.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Writes the ComboBox6 choice into subitem 10 of the last row of ListView1. ListView1 needs at
    ''' least one row with 11 subitems, otherwise the index throws.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Dim i As Integer = 0
        i = ListView1.Items.Count - 1
        ListView1.Items(i).SubItems(10).Text = ComboBox6.Text
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        ' Show is modeless, so this form stays usable while Finishingtype0 is open.
        Dim f As New Finishingtype0()
        f.Show()
    End Sub

    Private Sub grbSub_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grbSub.Enter

    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        Dim f As New PakingList
        f.Show()
    End Sub

    Private Sub Button18_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Dim f As New Finishing_Report_PO_Wise
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Checking CheckBox3 relabels Button17 and unchecks CheckBox4 and CheckBox5, so from this side
    ''' only one of the three stays checked. Unchecking it changes nothing.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Button17.Text = " Recieve "
            CheckBox4.Checked = False
            CheckBox5.Checked = False
        Else

        End If
    End Sub

    ''' <summary>
    ''' Closes this form and opens a new finishingProcess instance with fresh controls as a modal
    ''' dialog. Because ShowDialog blocks, this handler does not return until the new form closes.
    ''' </summary>
    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Me.Close()
        Dim f As New finishingProcess
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Same reset as Button21, wired to both Button38 and Button44.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click, Button44.Click
        Me.Close()
        Dim f As New finishingProcess
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub Button18_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim f As New iss_rec_report
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        ' Rejects letters only: digits, symbols, spaces and control keys such as Backspace still
        ' reach TextBox5, and pasted text does not pass through KeyPress.
        If Char.IsLetter(e.KeyChar) = True Then e.Handled = True
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Panel18.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel18 with cbFinisherId, cbChallanNo and cbFinishgType cleared, so each opening
    ''' starts with empty choices.
    ''' </summary>
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        Panel18.Visible = True
        cbFinisherId.Text = ""
        cbChallanNo.Text = ""
        cbFinishgType.Text = ""
    End Sub

End Class
