' Fills an Excel label template with carpet label text read from MySQL, then leaves Excel open on
' the filled sheet for the user to print. Radio buttons pick the data source: order mode reads
' sheetdetails and bill mode reads purchasematerial. The combo boxes cascade from size to the
' second filter and then the third. Selecting a bill or the last filter looks up matching numbers
' and writes the first and last into bfrom and bto through the shared fields b1 and b2 and
' AssingBales. Button2 then runs PrintBales for a number range or a whole order, or PrintBales2
' for in-stock carpets when CheckBox1 is ticked.
Imports Microsoft.Office.Interop
Public Class BarcodePrinter

    ''' <summary>
    ''' First number found by the latest bill or filter lookup, which AssingBales copies into bfrom.
    ''' A lookup that returns no rows leaves it at its previous value.
    ''' </summary>
    Private b1 As String
    ''' <summary>
    ''' Last number found by the latest lookup, which AssingBales copies into bto. Like b1, it keeps
    ''' its old value when a lookup returns no rows.
    ''' </summary>
    Private b2 As String

#Region "For Small Label"
    Dim qnt As Integer = 0
    ''' <summary>
    ''' Both modes need RadioButton4. With RadioButton5, the fromBale..toBale range is printed one
    ''' number at a time. With RadioButton6, the range arguments are overwritten and each row of the
    ''' order in cmbbil becomes one label per unit of its quantity. The Boolean result is never set
    ''' to True; a failure instead propagates as an exception after Excel is closed.
    ''' </summary>
    Public Function PrintBales(ByVal fromBale As Long, ByVal toBale As Long) As Boolean
        Dim row As Long = 1
        Dim column As Short = 1
        Dim copy As Boolean = False
        ' These start as Nothing so that the check after the branches, and the Catch, can tell
        ' whether Excel was ever started.
        Dim oxl_New As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim owb_New As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try

        If RadioButton4.Checked = True And RadioButton5.Checked = True Then
            Dim dspitm As Long
            dspitm = fromBale
            oxl_New = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' The template path is relative to the program folder. The workbook is only saved
            ' under a new name at the end, so the template file on disk stays as it was.
            owb_New = oxl_New.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print Barcode itm_new.xls")
            osheet = owb_New.Worksheets("LABEL-1")
            column = 1
            ' Cells is 1-based, so starting row at 0 puts the first label in rows 1 to 7. Each
            ' label band takes 8 rows, which leaves one blank row between bands.
            row = 0
            For dspitm = fromBale To toBale
                ' The number is placed into the SQL text, and each number gets its own query and
                ' reader. The reader is closed at the end of the iteration because the shared
                ' MySQL connection allows only one open reader at a time.
                Dim str As String = "select osno,design,color,siz,shape from sheetdetails where startbale='" & dspitm & "'"
                Dim com As New MySql.Data.MySqlClient.MySqlCommand(str, TORVAVIK.components.con)
                Dim r As MySql.Data.MySqlClient.MySqlDataReader
                r = com.ExecuteReader()
                While r.Read

                    Dim Qno As String = Nothing
                    Dim Code As String = Nothing
                    Dim Item As String = Nothing
                    Dim Desc As String
                    Dim shape As String = Nothing

                    ' ToString turns a NULL shape into an empty string, so both NULL and blank
                    ' fall back to " Rectangle". The leading space only pads the text that follows
                    ' "Shape  ".
                    shape = r.GetValue(4).ToString()
                    If shape = "" Then
                        shape = " Rectangle"
                    Else

                    End If
                    ' Each cell gets its own Try because GetString throws on a NULL column. The
                    ' Catch writes the caption alone, so a missing field blanks one line without
                    ' losing the rest of the label.
                    Try
                        osheet.Cells(row + 1, column) = "Carpet No. : " + CStr(dspitm)
                    Catch ex As Exception
                        osheet.Cells(row + 1, column) = "cno : "
                    End Try
                    Try
                        ' Row 2 holds the number between asterisks as the label's barcode text; if
                        ' writing it fails, the cell gets a single space.
                        osheet.Cells(row + 2, column) = "*" + CStr(dspitm) + "*"
                    Catch ex As Exception
                        osheet.Cells(row + 2, column) = " "
                    End Try
                    Try
                        osheet.Cells(row + 3, column) = "Code No : " + r.GetString(0)
                    Catch ex As Exception
                        osheet.Cells(row + 3, column) = "Code No : "
                    End Try
                    Try
                        osheet.Cells(row + 4, column) = "Design  " + r.GetString(1)
                    Catch ex As Exception
                        osheet.Cells(row + 4, column) = "Design : "
                    End Try
                    Try
                        osheet.Cells(row + 5, column) = "Colour  " + r.GetString(2)
                    Catch ex As Exception
                        osheet.Cells(row + 5, column) = "Colour : "
                    End Try

                    Try
                        osheet.Cells(row + 6, column) = "Size  " + r.GetString(3)
                    Catch ex As Exception
                        osheet.Cells(row + 6, column) = "Size : "
                    End Try
                    Try
                        osheet.Cells(row + 7, column) = "Shape  " + shape
                    Catch ex As Exception
                        osheet.Cells(row + 7, column) = "Shape  "
                    End Try

                    Qno = 0
                    Code = ""
                    Qno = 0

                    ' Labels go across columns 1, 4, 7 and 10. At column 10 the test column >= 9
                    ' resets to column 1 and moves down 8 rows, so each band holds four labels.
                    ' For example, the fifth label starts at row 9, column 1.
                    If column >= 9 Then
                        column = 1
                        row = row + 8
                    Else
                        column = column + 3
                    End If

                End While
                r.Close()
            Next
        ElseIf RadioButton4.Checked = True And RadioButton6.Checked = True Then
            Dim dspitm As Long = 0
            Dim po As String = ""
            dspitm = 0
            Dim x As Long
            Dim siz As String
            Dim mquantity As Integer
            Dim fromQty As Long
            Dim toQty As Integer

            x = fromBale
            column = 1
            row = 0


            oxl_New = New Microsoft.Office.Interop.Excel.ApplicationClass
            owb_New = oxl_New.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print Barcode itm_new.xls")
            osheet = owb_New.Worksheets("LABEL-1")

            ' Reads every row of the order typed or picked in cmbbil. The range arguments are
            ' replaced below, so here bfrom and bto matter only for the caller's conversion and
            ' the saved file name.
            Dim str As String = "select osno,design,color,siz,quantity,startbale,shape from sheetdetails where osno =@osno"
            Dim com As New MySql.Data.MySqlClient.MySqlCommand(str, TORVAVIK.components.con)
            com.Parameters.AddWithValue("@osno", Me.cmbbil.Text)
            Dim r As MySql.Data.MySqlClient.MySqlDataReader
            r = com.ExecuteReader()
            Dim qty As Integer = 0

            While r.Read
                ' Each row covers quantity consecutive numbers from startbale. Startbale 1001 with
                ' quantity 3 gives qty 2 and toBale 1003, so labels 1001, 1002 and 1003 are
                ' written. A quantity of 0 makes toBale one less than fromBale, and that row
                ' prints nothing.
                fromBale = r.GetValue(5)
                qty = r.GetValue(4)
                qty = qty - 1
                fromQty = r.GetValue(5)
                toBale = qty + fromBale

                ' The reader stays on the same row for the whole loop. All labels of one row
                ' therefore share its code, design, colour, size and shape, and differ only in the
                ' number.
                For dspitm = fromBale To toBale

                    Dim Qno As String = Nothing
                    Dim Code As String = Nothing
                    Dim Item As String = Nothing
                    Dim Desc As String

                    siz = r.GetValue(3)
                    Dim shape As String = Nothing
                    shape = r.GetValue(6).ToString()
                    If shape = "" Then
                        shape = " Rectangle"
                    Else

                    End If
                    Try
                        osheet.Cells(row + 1, column) = "Carpet No. : " + CStr(dspitm)
                    Catch ex As Exception
                        osheet.Cells(row + 1, column) = "cno : "
                    End Try
                    Try
                        osheet.Cells(row + 2, column) = "*" + CStr(dspitm) + "*"
                    Catch ex As Exception
                        osheet.Cells(row + 2, column) = " "
                    End Try
                    Try
                        osheet.Cells(row + 3, column) = "Code No : " + r.GetString(0)
                    Catch ex As Exception
                        osheet.Cells(row + 3, column) = "Code No : "
                    End Try
                    Try
                        osheet.Cells(row + 4, column) = "Design  " + r.GetString(1)
                    Catch ex As Exception
                        osheet.Cells(row + 4, column) = "Design : "
                    End Try
                    Try
                        osheet.Cells(row + 5, column) = "Colour  " + r.GetString(2)
                    Catch ex As Exception
                        osheet.Cells(row + 5, column) = "Colour : "
                    End Try
                    Try
                        osheet.Cells(row + 6, column) = "Size  " + r.GetString(3)
                    Catch ex As Exception
                        osheet.Cells(row + 6, column) = "Size : "
                    End Try

                    Try
                        osheet.Cells(row + 7, column) = "Shape  " + shape
                    Catch ex As Exception
                        osheet.Cells(row + 7, column) = "Shape  "
                    End Try

                    siz = siz
                    If column >= 9 Then
                        column = 1
                        row = row + 8
                    Else
                        column = column + 3
                    End If

                Next
            End While
            r.Close()
            copy = 0
        End If
        ' The Excel objects exist only if one of the branches above ran, and both need
        ' RadioButton4 checked. When the sheet is filled, Excel is made visible and not quit, so
        ' the filled sheet stays open for the user to print.
        If oxl_New Is Nothing Then
            MsgBox("Nothing To Print For The Selected Options")
            Return False
        End If
        oxl_New.Application.Visible = True
        ' The file name joins bfrom, bto and the current time. H, m and s are not zero-padded, so
        ' two saves within the same second get the same name.
        osheet.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Print Barcode itm " & bfrom.Text & "_" & bto.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        ' Releasing the COM references drops the program's hold on Excel while the visible Excel
        ' window stays open for the user.
        releaseObject(oxl_New)
        releaseObject(owb_New)
        releaseObject(osheet)
        Catch ex As Exception
            ' On a failure after Excel has started, alerts are turned off so Quit does not stop on
            ' a save prompt, and the unsaved labels are discarded. Throw then hands the error to
            ' Button2's Catch to display.
            If oxl_New IsNot Nothing Then
                oxl_New.DisplayAlerts = False
                oxl_New.Quit()
                releaseObject(oxl_New)
            End If
            Throw
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Prints one label per in-stock carpet that matches the size, cmbconstr and cmbqlt filters. It
    ''' first collects all matching numbers from finishedstock into arrbale and closes that reader.
    ''' It then queries purchase for each number, because the shared connection cannot run a second
    ''' query while the first reader is open. The function has no declared type and returns Nothing.
    ''' </summary>
    Public Function PrintBales2()
        Dim arrbale As New List(Of String)
        Dim row As Long = 1
        Dim column As Short = 1
        Dim copy As Boolean = False
        column = 1
        row = 0

        ' Excel is started before any query runs, so it opens even when no carpet matches; the
        ' saved sheet then holds no labels.
        Dim oxl_New As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim owb_New As Microsoft.Office.Interop.Excel.Workbook = oxl_New.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print Barcode itm_new.xls")
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet = owb_New.Worksheets("LABEL-1")

        ' cmbconstr is bound to the quality column and cmbqlt to the design column. Only rows with
        ' instock = 1 are listed.
        Dim str As String = "select baleno from finishedstock where quality = @quality and design =@design and siz = @siz and instock =1 "
        Dim com As New MySql.Data.MySqlClient.MySqlCommand(str, TORVAVIK.components.con)
        com.Parameters.AddWithValue("@quality", cmbconstr.Text)
        com.Parameters.AddWithValue("@design", cmbqlt.Text)
        com.Parameters.AddWithValue("@siz", cmbsz.Text)
        Dim r As MySql.Data.MySqlClient.MySqlDataReader
        r = com.ExecuteReader()
        ' If reading fails part way, the Catch closes the reader and the numbers read so far are
        ' still printed.
        Try
            While r.Read
                arrbale.Add(r.GetValue(0))
            End While
            r.Close()
        Catch ex As Exception
            r.Close()
        End Try

        ' A number with no purchase row yields no label, and a number with several purchase rows
        ' yields one label per row.
        For index As Integer = 0 To arrbale.Count - 1

            Dim str1 As String = "select quality,design,color,siz,len,shape from purchase where baleno=@baleno"
            Dim com1 As New MySql.Data.MySqlClient.MySqlCommand(str1, TORVAVIK.components.con)
            com1.Parameters.AddWithValue("@baleno", arrbale(index))
            Dim r1 As MySql.Data.MySqlClient.MySqlDataReader
            r1 = com1.ExecuteReader()

            While r1.Read

                Dim Qno As String = Nothing
                Dim Code As String = Nothing
                Dim Item As String = Nothing
                Dim shape As String = Nothing

                shape = r1.GetValue(5).ToString()
                If shape = "" Then
                    shape = " Rectangle"
                Else

                End If
                Try
                    ' The number comes from the list, not from the purchase row, so it is written
                    ' even when every purchase column is NULL.
                    osheet.Cells(row + 1, column) = "Carpet No. :   " & arrbale(index)
                Catch ex As Exception
                    osheet.Cells(row + 1, column) = "cno : "
                End Try
                Try
                    osheet.Cells(row + 2, column) = "*" + arrbale(index) + "*"
                Catch ex As Exception
                    osheet.Cells(row + 2, column) = " "
                End Try
                Try
                    osheet.Cells(row + 3, column) = "Quality :    " + r1.GetString(0)
                Catch ex As Exception
                    osheet.Cells(row + 3, column) = "Quality : "
                End Try
                Try
                    osheet.Cells(row + 4, column) = "Design     " + r1.GetString(1)
                Catch ex As Exception
                    osheet.Cells(row + 4, column) = "Design : "
                End Try
                Try
                    osheet.Cells(row + 5, column) = "Colour     " + r1.GetString(2)
                Catch ex As Exception
                    osheet.Cells(row + 5, column) = "Colour : "
                End Try

                Try
                    osheet.Cells(row + 6, column) = "Size     " + r1.GetString(3)
                Catch ex As Exception
                    osheet.Cells(row + 6, column) = "Size : "
                End Try
                Try
                    osheet.Cells(row + 7, column) = "Shape  " + shape
                Catch ex As Exception
                    osheet.Cells(row + 7, column) = "Shape  "
                End Try
                Code = 0
                Qno = ""
                Code = 0
                Code = r1.GetValue(3)
                If column >= 9 Then
                    column = 1
                    row = row + 8
                Else
                    column = column + 3
                End If


            End While
            r1.Close()
        Next
        copy = 0


        oxl_New.Application.Visible = True
        ' Unlike PrintBales, this name uses zero-padded HH_mm_ss. bfrom and bto hold whatever the
        ' last lookup put there, or are empty after CheckBox1 cleared them.
        osheet.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Print Barcode itm " & bfrom.Text & "_" & bto.Text & "_" & Format(Date.Now, "d_M_yyyy HH_mm_ss"))
        releaseObject(oxl_New)
        releaseObject(owb_New)
        releaseObject(osheet)
    End Function

    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's reference count. Setting obj to Nothing clears
    ''' only this ByVal copy, so the caller's variable still points at the released object and must
    ''' not be used afterwards. GC.Collect runs in Finally on every call, which is three times per
    ''' print.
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
    ''' With CheckBox1 ticked, the stock print runs, and the three filters are required only when
    ''' RadioButton4 and RadioButton6 are both checked. Otherwise PrintBales runs with the range
    ''' text. Both calls are wrapped so that an error shows as a message instead of escaping the
    ''' handler.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If CheckBox1.Checked = True Then

            If (RadioButton4.Checked = True And RadioButton6.Checked = True) Then
                If cmbsz.Text = "" Or cmbconstr.Text = "" Or cmbqlt.Text = "" Then
                    MsgBox("Please Select Size , Construction and Quality")
                    Exit Sub
                End If
            End If


            ' The message box is modal, so printing starts only after OK. The work then runs on
            ' the UI thread, and the form does not respond until it ends.
            MsgBox("Generating Barcode May Take Few Minutes." + Chr(13) + "Click Ok To Continue and Wait...", MsgBoxStyle.Information, "Wait...")


            Try
                PrintBales2()

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Else

            MsgBox("Generating Barcode May Take Few Minutes." + Chr(13) + "Click Ok To Continue and Wait...", MsgBoxStyle.Information, "Wait...")

            Try
                ' The text boxes are converted to Long on this call. Blank or non-numeric text
                ' throws before PrintBales starts, and the Catch shows the error and ends the
                ' print. The big-label branch does not use these values for its numbers, but
                ' they must still convert.
                PrintBales(bfrom.Text, bto.Text)

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting RadioButton4 raises its CheckedChanged handler when it was not already checked, and
    ''' that handler loads the order lists through LoadOrder.
    ''' </summary>
    Private Sub BarcodePrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.BackColor = Color.MintCream
        RadioButton6.Text = "Print Lable"
        RadioButton4.Checked = True
        RadioButton4.Visible = True
        RadioButton7.Visible = True
        RadioButton2.Visible = True
        RadioButton3.Visible = True
        Me.Validate()

    End Sub

#Region "user fuctions"

    ''' <summary>
    ''' Fills the four combo lists with the distinct order numbers, sizes, qualities and designs
    ''' from sheetdetails, after clearing their text. Each list uses its own reader, closed before
    ''' the next command on the shared connection. A NULL value makes GetString throw; the Catch
    ''' closes the reader, and that list keeps only the values read before it.
    ''' </summary>
    Public Function LoadOrder() As Boolean
        cmbbil.Text = ""
        cmbsz.Text = ""
        cmbconstr.Text = ""
        cmbqlt.Text = ""

        cmbbil.Items.Clear()
        Dim str7 As String = "select distinct(osno) from sheetdetails order by osno"
        Dim com7 As New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        Dim rd7 As MySql.Data.MySqlClient.MySqlDataReader
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbbil.Items.Add(rd7.GetString(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

        cmbsz.Items.Clear()
        str7 = "select distinct(siz) from sheetdetails order by siz"
        com7 = New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbsz.Items.Add(rd7.GetString(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

        cmbconstr.Items.Clear()
        str7 = "select distinct(quality) from sheetdetails order by quality"
        com7 = New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbconstr.Items.Add(rd7.GetString(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

        cmbqlt.Items.Clear()
        str7 = "select distinct(design) from sheetdetails order by design"
        com7 = New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbqlt.Items.Add(rd7.GetString(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

    End Function

    Function Validate() As Boolean
        Dim isvalid As Boolean = False

    End Function
#End Region

    ''' <summary>
    ''' RadioButton2 switches to order mode: it clears the range and bill, relabels the captions and
    ''' reloads the lists from sheetdetails.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            bfrom.Text = ""
            bto.Text = ""
            Label3.Enabled = True
            cmbbil.Enabled = True
            cmbbil.Text = ""
            Label3.Text = "Select Bill No."
            Label6.Text = "Select Size"
            Label4.Text = "Select Const."
            Label5.Text = "Select Quality"
            LoadOrder()
        End If
    End Sub

    ''' <summary>
    ''' Sets the range from the chosen bill. In order mode, b1 takes startbale from the first row
    ''' and b2 takes endbale from each row in turn. Rows 1001–1010 then 1011–1015 therefore give
    ''' 1001 to 1015, and a single row gives its own start and end. In bill mode both come from sno,
    ''' first and last. Rows arrive in whatever order the unsorted query returns them.
    ''' </summary>
    Private Sub cmbbil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbil.SelectedIndexChanged

        If RadioButton2.Checked = True Or RadioButton4.Checked = True Then
            Dim str2 As String = Nothing
            str2 = "select startbale,endbale,quantity from sheetdetails where osno =@osno"
            Dim com As New MySql.Data.MySqlClient.MySqlCommand(str2, TORVAVIK.components.con)
            com.Parameters.AddWithValue("@osno", cmbbil.Text)
            Dim r As MySql.Data.MySqlClient.MySqlDataReader
            r = com.ExecuteReader()
            Dim allowenty As Boolean = False

            Try

                While r.Read
                    qnt = r.GetValue(2)
                    If allowenty = False Then
                        b1 = r.GetString(0)
                        allowenty = True
                    End If

                    ' allowenty is already True here on the first row, so that row sets b2 as
                    ' well.
                    If allowenty = True Then
                        b2 = r.GetString(1)
                    End If
                End While
                ' AssingBales runs only after all rows are read. On an exception the reader is
                ' closed and the text boxes keep their previous values.
                r.Close()
                Call AssingBales(b1, b2)

            Catch ex As Exception
                r.Close()
            End Try


        ElseIf RadioButton3.Checked = True Or RadioButton7.Checked = True Then

            Dim str2 = "select sno from purchasematerial where chno=@chno"

            Dim com As New MySql.Data.MySqlClient.MySqlCommand(str2, TORVAVIK.components.con)
            com.Parameters.AddWithValue("@chno", cmbbil.Text)
            Dim r As MySql.Data.MySqlClient.MySqlDataReader
            r = com.ExecuteReader()
            Dim allowenty As Boolean = False
            Try
                While r.Read
                    If allowenty = False Then
                        b1 = r.GetString(0)
                        allowenty = True
                    End If
                    If allowenty = True Then
                        b2 = r.GetString(0)
                    End If
                End While
                r.Close()
                Call AssingBales(b1, b2)

            Catch ex As Exception
                r.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies the shared fields b1 and b2, trimmed, into bfrom and bto. The bale1 and bale2
    ''' arguments are not read, so the fields must be set before the call. It returns the default
    ''' False.
    ''' </summary>
    Function AssingBales(ByVal bale1 As String, ByVal bale2 As String) As Boolean
        bfrom.Text = Trim(b1)
        bto.Text = Trim(b2)
    End Function

    ''' <summary>
    ''' RadioButton3 switches to bill mode, relabels the filters and reloads them from
    ''' purchasematerial.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

        If RadioButton3.Checked = True Then
            cmbbil.Text = ""
            bfrom.Text = ""
            bto.Text = ""
            Label3.Enabled = True
            cmbbil.Enabled = True
            Label3.Text = "Select Bill No."
            Label6.Text = "Select Code"
            Label4.Text = "Select Item"
            Label5.Text = "Select Desc."
            Call loadSlip()
        End If
    End Sub

    ''' <summary>
    ''' Bill-mode counterpart of LoadOrder, filling bill numbers, order numbers, materials and
    ''' submaterials from purchasematerial. GetValue is used instead of GetString, so a NULL is
    ''' added as a DBNull item rather than ending the list.
    ''' </summary>
    Public Function loadSlip() As Boolean
        cmbbil.Text = ""
        cmbsz.Text = ""
        cmbconstr.Text = ""
        cmbqlt.Text = ""

        cmbbil.Items.Clear()
        Dim str7 As String = "select distinct(chno)from purchasematerial order by chno"
        Dim com7 As New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        Dim rd7 As MySql.Data.MySqlClient.MySqlDataReader
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbbil.Items.Add(rd7.GetValue(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

        cmbsz.Items.Clear()

        str7 = "select distinct(orderno)from purchasematerial order by orderno"
        com7 = New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbsz.Items.Add(rd7.GetValue(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

        cmbconstr.Items.Clear()
        str7 = "select distinct(material)from purchasematerial order by material"
        com7 = New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbconstr.Items.Add(rd7.GetValue(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try

        cmbqlt.Items.Clear()
        str7 = "select distinct(submaterial)from purchasematerial order by submaterial"
        com7 = New MySql.Data.MySqlClient.MySqlCommand(str7, TORVAVIK.components.con)
        rd7 = com7.ExecuteReader()
        Try
            While rd7.Read
                cmbqlt.Items.Add(rd7.GetValue(0))
            End While
            rd7.Close()
        Catch ex As Exception
            rd7.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs when the size changes and refills cmbconstr with matching values. In order mode these
    ''' are qualities from sheetdetails; in bill mode they are materials for the order number, since
    ''' cmbsz then holds order numbers. cmbqlt is not cleared here, so it keeps its old list until
    ''' cmbconstr changes.
    ''' </summary>
    Public Function lodqlty()
        cmbconstr.Items.Clear()
        cmbconstr.Text = ""
        Dim str1 As String = Nothing
        If RadioButton2.Checked = True Or RadioButton4.Checked Then
            str1 = "select distinct(quality)from sheetdetails where siz = @sz order by quality"
        Else
            str1 = "select distinct(material)from purchasematerial where orderno= @sz order by material"
        End If
        Dim com1 As New MySql.Data.MySqlClient.MySqlCommand(str1, TORVAVIK.components.con)
        com1.Parameters.AddWithValue("@sz", cmbsz.Text)
        Dim r1 As MySql.Data.MySqlClient.MySqlDataReader
        r1 = com1.ExecuteReader()
        Try
            While r1.Read
                cmbconstr.Items.Add(r1.GetValue(0))
            End While
            r1.Close()
        Catch ex As Exception
            r1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs when cmbconstr changes and refills cmbqlt using both earlier filters: designs in order
    ''' mode, submaterials in bill mode.
    ''' </summary>
    Public Function lodqlty_dgn()
        cmbqlt.Items.Clear()
        cmbqlt.Text = ""
        Dim str1 As String = Nothing

        If RadioButton2.Checked = True Or RadioButton4.Checked = True Then

            str1 = "select distinct(design)from sheetdetails where siz = @sz and quality = @constr order by design"

        Else
            str1 = "select distinct(submaterial)from purchasematerial where orderno= @sz and material = @constr order by submaterial"
        End If
        Dim com1 As New MySql.Data.MySqlClient.MySqlCommand(str1, TORVAVIK.components.con)
        com1.Parameters.AddWithValue("@sz", cmbsz.Text)
        com1.Parameters.AddWithValue("@constr", cmbconstr.Text)
        Dim r1 As MySql.Data.MySqlClient.MySqlDataReader
        r1 = com1.ExecuteReader()
        Try
            While r1.Read
                cmbqlt.Items.Add(r1.GetValue(0))
            End While
            r1.Close()
        Catch ex As Exception
            r1.Close()
        End Try
    End Function

    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged


    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged


    End Sub

    ''' <summary>
    ''' Unlike RadioButton2 and RadioButton3, this does not enable cmbbil, so a CheckBox1 state that
    ''' disabled it stays in force.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then

            bfrom.Text = ""
            bto.Text = ""
            Label3.Enabled = True
            cmbbil.Text = ""
            Label3.Text = "Select OS No."
            Label6.Text = "Select Size"
            Label4.Text = "Select Design."
            Label5.Text = "Select Quality"
            LoadOrder()
        End If
    End Sub

    ''' <summary>
    ''' Sets up bill mode the same way as RadioButton3.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        If RadioButton7.Checked = True Then
            cmbbil.Text = ""
            bfrom.Text = ""
            bto.Text = ""
            Label3.Enabled = True
            Label3.Text = "Select Bill No."
            Label6.Text = "Select Code"
            Label4.Text = "Select Item"
            Label5.Text = "Select Desc."
            Call loadSlip()
        End If
    End Sub


    ''' <summary>
    ''' The two check boxes exclude each other: ticking one unchecks the other, whose handler then
    ''' runs its unchecked branch. Ticking CheckBox1 enables the three filters for the stock print
    ''' and disables the bill list; clearing it does the reverse. Both branches here clear the bill,
    ''' range and filter text.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            CheckBox2.Checked = False
            cmbbil.Text = ""
            bfrom.Text = ""
            bto.Text = ""
            cmbsz.Enabled = True
            cmbconstr.Enabled = True
            cmbqlt.Enabled = True
            cmbbil.Enabled = False
            cmbsz.Text = ""
            cmbconstr.Text = ""
            cmbqlt.Text = ""
        Else
            cmbbil.Text = ""
            bfrom.Text = ""
            bto.Text = ""
            cmbsz.Enabled = False
            cmbconstr.Enabled = False
            cmbqlt.Enabled = False
            cmbbil.Enabled = True
            cmbsz.Text = ""
            cmbconstr.Text = ""
            cmbqlt.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Ticking CheckBox2 unchecks CheckBox1 and disables the three filters. Either way, the bill
    ''' and range text are cleared.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CheckBox1.Checked = False
            cmbbil.Text = ""
            bfrom.Text = ""
            bto.Text = ""
            cmbsz.Enabled = False
            cmbconstr.Enabled = False
            cmbqlt.Enabled = False
        Else
            cmbbil.Text = ""
            bfrom.Text = ""
            bto.Text = ""
        End If
    End Sub

    Private Sub cmbconstr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbconstr.SelectedIndexChanged
        Call lodqlty_dgn()
    End Sub

    Private Sub cmbsz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsz.SelectedIndexChanged
        Call lodqlty()
    End Sub

    ''' <summary>
    ''' The last filter sets the range. In order mode it reads startbale from every sheetdetails row
    ''' with the chosen quality, design and size; in bill mode it reads sno from every matching
    ''' purchasematerial row. The first value goes to b1 and the last to b2, so a single match gives
    ''' the same number for both, before AssingBales writes them.
    ''' </summary>
    Private Sub cmbqlt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbqlt.SelectedIndexChanged
        If RadioButton2.Checked = True Or RadioButton4.Checked = True Then
            Dim str As String = "select startbale from sheetdetails where quality = @constr and design =@qlt and siz = @sz "
            Dim com As New MySql.Data.MySqlClient.MySqlCommand(str, TORVAVIK.components.con)
            com.Parameters.AddWithValue("@constr", cmbconstr.Text)
            com.Parameters.AddWithValue("@qlt", cmbqlt.Text)
            com.Parameters.AddWithValue("@sz", cmbsz.Text)
            Dim r As MySql.Data.MySqlClient.MySqlDataReader
            r = com.ExecuteReader()
            Dim allowenty As Boolean = False
            Try
                While r.Read
                    If allowenty = False Then
                        b1 = r.GetString(0)
                        allowenty = True
                    End If

                    If allowenty = True Then
                        b2 = r.GetString(0)
                    End If
                End While
                r.Close()
                Call AssingBales(b1, b2)
            Catch ex As Exception
                r.Close()
            End Try

        ElseIf RadioButton3.Checked = True Or RadioButton7.Checked = True Then
            Dim str4 = "select sno from purchasematerial where orderno= @sz and material = @constr and submaterial = @qlt"

            Dim com4 As New MySql.Data.MySqlClient.MySqlCommand(str4, TORVAVIK.components.con)
            com4.Parameters.AddWithValue("@sz", cmbsz.Text)
            com4.Parameters.AddWithValue("@constr", cmbconstr.Text)
            com4.Parameters.AddWithValue("@qlt", cmbqlt.Text)
            Dim r4 As MySql.Data.MySqlClient.MySqlDataReader
            r4 = com4.ExecuteReader()
            Dim allowenty As Boolean = False

            Try
                While r4.Read
                    If allowenty = False Then
                        b1 = r4.GetString(0)
                        allowenty = True
                    End If

                    If allowenty = True Then
                        b2 = r4.GetString(0)
                    End If
                End While
                r4.Close()
                Call AssingBales(b1, b2)
            Catch ex As Exception
                r4.Close()
            End Try
        End If
    End Sub

End Class
