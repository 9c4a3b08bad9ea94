' Edits received finishing records, exports the received list to an Excel template, and re-lists
' in-stock records in a chosen column order. Selecting a row in listEdit copies its cells into the
' edit controls and leaves its index in indedit. The update button then derives the length and
' rate fields with setEditRateAndLength and writes them with an UPDATE keyed on that row's bale
' number and challan. Sorting reads tableRec through con and, for each record, looks up rawstock
' rows on the second connection con1 while the outer reader stays open.
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents rbSquireEdit As System.Windows.Forms.RadioButton
    Friend WithEvents datIsuEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents datdueEdit As System.Windows.Forms.DateTimePicker

#Region "editing and updating record"

    Private lenoption As String
    ''' <summary>
    ''' Shared with updateEdit, which uses it to pick the row to update. When no index is selected
    ''' the loop below does not run, so it keeps the previous value, 0 at first.
    ''' </summary>
    Dim indedit As Integer
    Dim indexedit As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Copies the selected row's cells into the edit controls. If several indices are selected,
    ''' each is copied in turn and the last one's values remain.
    ''' </summary>
    Private Sub listEdit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listEdit.SelectedIndexChanged
        indexedit = listEdit.SelectedIndices
        For Each indedit In indexedit
            cmbFinEdit.Text = listEdit.Items(indedit).SubItems(2).Text
            ' datIsuEdit is built from strYEAR, strMONTH and strDATE, which this handler reads
            ' right after the call, so the call must come first.
            sendDateToDTP(listEdit.Items(indedit).SubItems(3).Text)
            datIsuEdit.Value = New Date(strYEAR, strMONTH, strDATE)
            ' Sub-item 5 holds the length option. The comparisons are exact, and text matching
            ' none of them leaves the radio buttons as they were.
            If listEdit.Items(indedit).SubItems(5).Text = "Whole Area" Then
                rbWholeEdit.Checked = True

            ElseIf listEdit.Items(indedit).SubItems(5).Text = "Running Length" Then
                rbRunningEdit.Checked = True

            ElseIf listEdit.Items(indedit).SubItems(5).Text = "Squire" Then
                rbSquireEdit.Checked = True

            End If
            ' Sub-item 6 holds the sub-option. Text matching none of the three cases leaves both
            ' check boxes unchanged.
            If listEdit.Items(indedit).SubItems(6).Text = "both" Then
                chkHeightEdit.Checked = True
                chklenEdit.Checked = True

            ElseIf listEdit.Items(indedit).SubItems(6).Text = "Length" Then
                chklenEdit.Checked = True
                chkHeightEdit.Checked = False

            ElseIf listEdit.Items(indedit).SubItems(6).Text = "Height" Then
                chklenEdit.Checked = False
                chkHeightEdit.Checked = True

            End If
            txtlen1Edit.Text = listEdit.Items(indedit).SubItems(7).Text
            txtlen2Edit.Text = listEdit.Items(indedit).SubItems(8).Text
            txtRate1Edit.Text = listEdit.Items(indedit).SubItems(9).Text
            txtRate2Edit.Text = listEdit.Items(indedit).SubItems(10).Text
            txtremarksEdit.Text = listEdit.Items(indedit).SubItems(12).Text
            ' The same strYEAR, strMONTH and strDATE are reused for the due date, so the issue
            ' date must be read into datIsuEdit before this second call.
            sendDateToDTP(listEdit.Items(indedit).SubItems(11).Text)
            datdueEdit.Value = New Date(strYEAR, strMONTH, strDATE)
        Next
    End Sub

    ''' <summary>
    ''' Keeps its value between calls, so a later update can resend a length option from an earlier
    ''' one.
    ''' </summary>
    Private lenoptionec As String
    ''' <summary>
    ''' Whole Area keeps the record's own lengths (size and area, loaded into the hidden length
    ''' boxes) and resets the sub-option and second rate. Otherwise only the branch taken writes
    ''' these fields, the others keep what an earlier call left, and updateEdit sends all of
    ''' them. The check boxes are tested only when rbSquireEdit is not checked.
    ''' </summary>
    Public Function setEditRateAndLength() As Boolean
        If rbWholeEdit.Checked = True Then
            rateec1 = txtRate1Edit.Text
            lenoptionec = "Whole Area"
            suboptionec = "---"
            lenec1 = txtlen1Edit.Text
            lenec2 = txtlen2Edit.Text
            rateec2 = 0

        ElseIf rbSquireEdit.Checked = False And chklenEdit.Checked = True And chkHeightEdit.Checked = True Then
            rateec2 = txtRate2Edit.Text
            lenec2 = txtlen2Edit.Text
            rateec1 = txtRate1Edit.Text
            lenec1 = txtlen1Edit.Text
            lenoptionec = "Running Length"
            suboptionec = "Both"

        ElseIf rbSquireEdit.Checked = False And chkHeightEdit.Checked = True And chklenEdit.Checked = False Then
            rateec2 = txtRate2Edit.Text
            lenec2 = txtlen2Edit.Text
            lenoptionec = "Running Length"
            suboptionec = "Height"

        ElseIf rbSquireEdit.Checked = False And chklenEdit.Checked = True And chkHeightEdit.Checked = False Then
            rateec1 = txtRate1Edit.Text
            lenec1 = txtlen1Edit.Text
            lenoptionec = "Running Length"
            suboptionec = "Length"

        ElseIf rbSquireEdit.Checked = True Then
            rateec1 = txtRate1Edit.Text
            lenec1 = txtlen1Edit.Text
            lenoptionec = "Squire"
        End If
    End Function

    ''' <summary>
    ''' Recomputes the derived fields from the current controls, then overwrites the record. indedit
    ''' must still point at a row of listEdit, because that row's text and sub-item 4 select the
    ''' record to change.
    ''' </summary>
    Public Function updateEdit() As Boolean
        setEditRateAndLength()

        Dim cmd As MySqlCommand
        Dim Query As String
        ' The table name comes from tableRec by concatenation, and all values go in as parameters.
        ' The id column is set from the finishing combo's text.
        Query = "update " & tableRec & " set id=@id,issuedat=@issuedat, lenoption=@lenoption, suboption=@suboption,len1=@len1,len2=@len2,rate1=@rate1,rate2=@rate2,dd=@dd,remarks=@remarks where baleno=@baleno and challan=@challan "
        cmd = New MySqlCommand(Query, con)
        cmd.Parameters.AddWithValue("@id", cmbFinEdit.Text)
        ' Both dates are sent as the pickers' displayed text, so their stored form follows each
        ' picker's display format.
        cmd.Parameters.AddWithValue("@issuedat", datIsuEdit.Text)
        ' If() replaces a derived field that no branch has ever assigned (Nothing) with an empty
        ' string.
        cmd.Parameters.AddWithValue("@lenoption", If(lenoptionec, ""))
        cmd.Parameters.AddWithValue("@suboption", If(suboptionec, ""))
        cmd.Parameters.AddWithValue("@len1", If(lenec1, ""))
        cmd.Parameters.AddWithValue("@len2", If(lenec2, ""))
        cmd.Parameters.AddWithValue("@rate1", rateec1)
        cmd.Parameters.AddWithValue("@rate2", rateec2)
        cmd.Parameters.AddWithValue("@dd", datdueEdit.Text)
        cmd.Parameters.AddWithValue("@remarks", txtremarksEdit.Text)
        cmd.Parameters.AddWithValue("@baleno", listEdit.Items(indedit).Text)
        cmd.Parameters.AddWithValue("@challan", listEdit.Items(indedit).SubItems(4).Text)
        cmd.ExecuteNonQuery()
        MsgBox(" Record Edit successFully", MsgBoxStyle.Information, "Updated")
        ' showedit runs after the success message.
        showedit()
    End Function

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        updateEdit()
    End Sub
#End Region

#Region "printing of record(new Range)"
    ''' <summary>
    ''' Refuses to print an empty list before Excel is started.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If listMainRec.Items.Count = 0 Then
            MsgBox("No Record To Print", MsgBoxStyle.Exclamation, "Selection Error")
        Else
            printRecieve()
        End If
    End Sub
    Public Function printRecieve() As Boolean
        Try
            ' Starts a new Excel instance and opens the template from the application folder. The
            ' instance is made visible, so the user sees it being filled.
            Dim excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
            Dim objworkbook1 As Microsoft.Office.Interop.Excel.Workbook
            Dim objsheet1 As Microsoft.Office.Interop.Excel.Worksheet
            objworkbook1 = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\finishingRecieve.xls")

            objsheet1 = objworkbook1.Worksheets("sheet1")
            excel.Application.Visible = True
            Dim i As Integer
            ' k is the sheet row. Data starts at row 7. For example, three items fill rows 7 to 9,
            ' k ends at 10, and the totals go to row 12.
            Dim k As Integer = 7
            Dim qty As Integer = 0
            Dim z As Double = 0.0

            objsheet1.Cells(4, 1) = "Finishing Report Of " + tableRec
            objsheet1.Cells(1, 1) = CompanyNam
            For i = 0 To listMainRec.Items.Count - 1
                objsheet1.Cells(k, 2) = listMainRec.Items(i).Text
                objsheet1.Cells(k, 3) = listMainRec.Items(i).SubItems(1).Text
                ' The leading space makes Excel keep these cells as text instead of converting
                ' them.
                objsheet1.Cells(k, 4) = " " & listMainRec.Items(i).SubItems(2).Text
                objsheet1.Cells(k, 5) = " " & listMainRec.Items(i).SubItems(3).Text
                objsheet1.Cells(k, 6) = " " & listMainRec.Items(i).SubItems(4).Text
                objsheet1.Cells(k, 7) = listMainRec.Items(i).SubItems(5).Text
                objsheet1.Cells(k, 8) = listMainRec.Items(i).SubItems(6).Text
                ' qty counts printed rows and becomes the Quantity total.
                qty = qty + 1
                objsheet1.Cells(k, 9) = listMainRec.Items(i).SubItems(7).Text
                objsheet1.Cells(k, 10) = listMainRec.Items(i).SubItems(8).Text
                objsheet1.Cells(k, 11) = listMainRec.Items(i).SubItems(9).Text
                ' The text of sub-item 7 is converted implicitly to Double. For example, "12.5"
                ' and "3" give an area of 15.5. Non-numeric text throws and is caught by the outer
                ' handler.
                z = z + listMainRec.Items(i).SubItems(7).Text

                k = k + 1
            Next
            ' The totals row is placed two rows below the last data row, which leaves one blank
            ' row between them.
            objsheet1.Cells(k + 2, 2) = "Total"
            objsheet1.Cells(k + 2, 5) = "Quantity:"
            objsheet1.Cells(k + 2, 6) = qty
            objsheet1.Cells(k + 2, 7) = "Area:"
            objsheet1.Cells(k + 2, 8) = z

            Try
                ' The file name carries the current date and time down to the minute, so two saves
                ' in the same minute produce the same name. A save failure is swallowed by the
                ' empty Catch, and Excel stays open.
                objworkbook1.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ " + "finishing_Report_Recieve_" + Format(Date.Now, "d_M_yyyy H_m"))

                'releaseobject will release the workbook and excel object 
                releaseObject(excel)
                releaseObject(objworkbook1)
                releaseObject(objsheet1)

            Catch ex As Exception
            End Try
        Catch ex As Exception

            ' Any failure from opening the template through filling the sheet ends here with this
            ' single message.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")

        End Try
    End Function

#End Region

#Region "sorting record"
    ''' <summary>
    ''' Rebuilds listMainRec from in-stock records in sortrec order. Each record adds one list row
    ''' per matching rawstock row, so a bale with no rawstock match is not listed.
    ''' </summary>
    Function sortshowrec() As Boolean
        Dim reader1 As MySqlDataReader
        Dim type As String

        listMainRec.Items.Clear()
        Dim cmd1 As MySqlCommand
        Dim reader As MySqlDataReader
        Dim row As Integer = 0
        Dim Query As String
        ' sortrec is concatenated into ORDER BY. The sort combo only ever sets it to baleno, osno
        ' or id.
        Query = "select * from " & tableRec & " where instock=1 order by " & sortrec & ""
        cmd1 = New MySqlCommand(Query, con)
        reader = cmd1.ExecuteReader
        Do While reader.Read()
            Try
                ' con1 is closed (ignoring any error) and reopened for each outer record, because
                ' con stays busy with the outer reader.
                con1.Close()
            Catch ex As Exception
            End Try
            con1.Open()
            Try

                Query = "select * from rawstock where baleno=@baleno"
                cmd1 = New MySqlCommand(Query, con1)
                ' Column 2 of the record is the bale number. It is both the rawstock key and the
                ' text of the list item.
                cmd1.Parameters.AddWithValue("@baleno", reader.GetValue(2).ToString())
                reader1 = cmd1.ExecuteReader
                Do While reader1.Read()
                    ' The list is cleared first, so row always equals the index of the item just
                    ' added. A bale adds one row per matching rawstock row.
                    listMainRec.Items.Add(reader.GetValue(2))
                    listMainRec.Items(row).SubItems.Add(reader.GetValue(0))
                    listMainRec.Items(row).SubItems.Add(reader.GetValue(1))
                    listMainRec.Items(row).SubItems.Add(reader1.GetValue(2))
                    listMainRec.Items(row).SubItems.Add(reader1.GetValue(3))
                    listMainRec.Items(row).SubItems.Add(reader1.GetValue(5))
                    listMainRec.Items(row).SubItems.Add(reader1.GetValue(4))

                    ' Column 8 of rawstock is a unit code. Codes other than M, F or Y skip
                    ' calculateArea and leave type as set for the previous row, or Nothing on the
                    ' first row.
                    If reader1.GetValue(8) = "M" Then
                        type = "Meter"
                        calculateArea(reader1.GetValue(4), "Meter")

                    ElseIf reader1.GetValue(8) = "F" Then
                        type = "Feet"
                        calculateArea(reader1.GetValue(4), "Feet")

                    ElseIf reader1.GetValue(8) = "Y" Then
                        type = "yard"
                        calculateArea(reader1.GetValue(4), "Yard")
                    End If
                    ' cAREA is read after calculateArea, so with an unmatched unit it still holds
                    ' the previous row's value.
                    listMainRec.Items(row).SubItems.Add(cAREA)
                    listMainRec.Items(row).SubItems.Add(reader1.GetValue(10))
                    listMainRec.Items(row).SubItems.Add(type)

                    row = row + 1

                Loop
                reader1.Close()
                con1.Close()
            Catch ex As Exception
                ' A failed rawstock lookup is reported, and the outer loop moves on to the next
                ' record.
                MsgBox(ex.Message, MsgBoxStyle.Information, "Error")
                If reader1 IsNot Nothing Then reader1.Close()
                con1.Close()
            End Try

        Loop
        ' The outer reader is closed outside any Try, so an error in the outer query or read
        ' leaves this method uncaught.
        reader.Close()

    End Function


    ''' <summary>
    ''' Stays Nothing until the combo shows one of its three known texts. Button3 checks for that
    ''' before sorting.
    ''' </summary>
    Private sortrec As String
    Private Sub cmbSortRec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSortRec.SelectedIndexChanged
        If cmbSortRec.Text = "Bale No" Then
            sortrec = "baleno"
        ElseIf cmbSortRec.Text = "OSNO" Then
            sortrec = "osno"
        ElseIf cmbSortRec.Text = "Id" Then
            sortrec = "id"
        End If
    End Sub

    ''' <summary>
    ''' Sorting is refused while the list is empty, so the list must already have been filled once.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If listMainRec.Items.Count = 0 Then
            MsgBox("No Record To Sort", MsgBoxStyle.Exclamation, "Selection Error")
        ElseIf sortrec Is Nothing Then
            MsgBox("Select Sort Field", MsgBoxStyle.Exclamation, "Selection Error")
        Else
            sortshowrec()
        End If
    End Sub
#End Region

#Region "keydown chalan no"
    ''' <summary>
    ''' Enter moves focus to dtp, which gives keyboard entry from the challan box to the date.
    ''' </summary>
    Private Sub txtChallanNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChallanNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtp.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Blocks typed letters only. Digits, punctuation and control keys pass, and text pasted into
    ''' the box does not raise KeyPress.
    ''' </summary>
    Private Sub txtChallanNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChallanNo.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtChallanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChallanNo.TextChanged
    End Sub
#End Region

#Region "Keydown code"

    Private Sub gbFinId_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbFinId.Enter

    End Sub
    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

#End Region

#Region "keydown issue"
    ''' <summary>
    ''' Enter in this combo starts issue_fin directly.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            issue_fin()
        End If
    End Sub

#End Region

End Class
