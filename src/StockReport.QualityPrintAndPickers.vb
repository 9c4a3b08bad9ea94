' Fills pairs of list boxes with the distinct quality, design, size and color values of in-stock
' finished goods, and lets the user move quality and design values between an "available" list and
' a "selected" list. It also writes a per-quality stock summary into an Excel workbook opened from
' a template. One radio button reports every in-stock quality and the other reports only the
' qualities moved into ListBox2; checking either one sets whether the pickers are enabled and
' reloads the quality lists. The report reads quality names on con and each quality's rows on
' con1, taking each row's area back from calculateArea through the shared cAREA field.
Imports MySql.Data.MySqlClient
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' ListBox1 holds the in-stock qualities still available to pick, and ListBox2 holds the
    ''' qualities picked for the report.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    ''' <summary>
    ''' ListBox4 holds the available designs, and ListBox3 receives the designs the user picks.
    ''' </summary>
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Clears both quality lists and refills only ListBox1, so any earlier picks in ListBox2 are
    ''' discarded each time this runs. The values come back sorted and without repeats because of
    ''' DISTINCT and ORDER BY.
    ''' </summary>
    Function loadquality() As Boolean
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        Dim reader As MySqlDataReader
        Try
            Dim query As String
            query = "select distinct(quality) from finishedstock where instock=1 order by quality"
            Dim command As MySqlCommand = New MySqlCommand(query, con)
            reader = command.ExecuteReader
            While reader.Read
                ListBox1.Items.Add(reader.GetValue(0))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs whether or not the query failed, so the reader does not keep con busy for the
            ' next command on it.
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern as loadquality for designs: ListBox4 is refilled and ListBox3 is
    ''' emptied, but errors are swallowed without a message.
    ''' </summary>
    Function loadDesign() As Boolean
        ListBox4.Items.Clear()
        ListBox3.Items.Clear()
        Dim reader As MySqlDataReader
        Try
            Dim query As String
            query = "select distinct(design) from finishedstock where instock=1 order by design"
            Dim command As MySqlCommand = New MySqlCommand(query, con)
            reader = command.ExecuteReader
            While reader.Read
                ListBox4.Items.Add(reader.GetValue(0))
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern for sizes, filling ListBox8 and emptying ListBox7.
    ''' </summary>
    Function loadSize() As Boolean
        ListBox8.Items.Clear()
        ListBox7.Items.Clear()
        Dim reader As MySqlDataReader
        Try
            Dim query As String
            query = "select distinct(siz) from finishedstock where instock=1 order by siz"
            Dim command As MySqlCommand = New MySqlCommand(query, con)
            reader = command.ExecuteReader
            While reader.Read
                ListBox8.Items.Add(reader.GetValue(0))
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern for colors, filling ListBox6 and emptying ListBox5.
    ''' </summary>
    Function loadColor() As Boolean
        ListBox6.Items.Clear()
        ListBox5.Items.Clear()
        Dim reader As MySqlDataReader
        Try
            Dim query As String
            query = "select distinct(color) from finishedstock where instock=1 order by color"
            Dim command As MySqlCommand = New MySqlCommand(query, con)
            reader = command.ExecuteReader
            While reader.Read
                ListBox6.Items.Add(reader.GetValue(0))
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' The "all qualities" choice turns off the quality pickers, because prinqultyReport ignores
    ''' ListBox2 in this mode. It then reloads the lists, which clears any earlier picks.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ListBox1.Enabled = False
        ListBox2.Enabled = False
        Button12.Enabled = False
        Button13.Enabled = False
        Button14.Enabled = False
        Button15.Enabled = False
        loadquality()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        prinqultyReport()
    End Sub
    ''' <summary>
    ''' Builds the quality report in the quality.xls template. Data rows start at row 7, one row per
    ''' quality, with column 5 holding the quality, column 6 the piece count and column 7 the summed
    ''' area. Example: qualities A and B fill rows 7 and 8, r ends at 9, and the grand total goes
    ''' two rows lower, at row 11.
    ''' </summary>
    Public Function prinqultyReport() As Boolean
        Dim pcs As Integer = 0
        ' This is the next Excel row to write, and it advances once per quality that has a row
        ' written.
        Dim r As Integer = 7
        Dim area As Double = 0
        Dim i As Integer = 0
        ' opqty and oparea are running totals across all qualities, while pcs and area hold only
        ' the current quality.
        Dim opqty As Integer = 0
        Dim oparea As Double = 0
        ' Starts a new Excel instance through COM interop, and its objects are handed to
        ' releaseObject on every exit path below.
        Dim cApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim cWb As Microsoft.Office.Interop.Excel.Workbook = cApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\quality.xls")
        Dim cWs As Microsoft.Office.Interop.Excel.Worksheet = cWb.Worksheets("sheet1")
        cWs.Cells(1, 1) = ""
        cWs.Cells(2, 1) = ""
        If RadioButton4.Checked Then
            Dim qualityreader As MySqlDataReader = Nothing
            Dim rowreader As MySqlDataReader = Nothing
            Try
                Dim ordQuery As String
                Dim com As MySqlCommand
                ' When CheckBox20 is checked, the report is limited to the order number typed in
                ' ComboBox6.
                If CheckBox20.Checked Then
                    ordQuery = "select distinct(quality) from finishedstock where instock=1 and osno=@osno"
                Else
                    ordQuery = "select distinct(quality) from finishedstock where instock=1 "
                End If
                com = New MySqlCommand(ordQuery, con)
                ' The @osno value is bound in both cases; when the query text has no @osno, the
                ' parameter is simply not referenced.
                com.Parameters.AddWithValue("@osno", ComboBox6.Text)
                qualityreader = com.ExecuteReader
                Dim rowcommand As MySqlCommand
                While qualityreader.Read
                    ' The inner query runs on con1 because con still has qualityreader open and a
                    ' MySQL connection can serve only one open reader at a time. con1 is opened
                    ' and closed once per quality, so it must be closed when each loop pass
                    ' begins.
                    con1.Open()
                    If CheckBox20.Checked Then
                        ordQuery = "select * from finishedstock where quality=@quality and instock=1 and osno=@osno"
                    Else
                        ordQuery = "select * from finishedstock where quality=@quality and instock=1 "
                    End If
                    rowcommand = New MySqlCommand(ordQuery, con1)
                    rowcommand.Parameters.AddWithValue("@quality", qualityreader.GetValue(0))
                    rowcommand.Parameters.AddWithValue("@osno", ComboBox6.Text)
                    rowreader = rowcommand.ExecuteReader
                    While rowreader.Read
                        pcs += 1
                        ' Column 8 holds a unit code: "M" is measured in meters, and both "F" and
                        ' "Y" are measured in yards. Any other code counts the piece with zero
                        ' area while still adding it to pcs. calculateArea gets column 4 and
                        ' leaves its result in cAREA.
                        If Trim(rowreader.GetValue(8)) = "M" Then
                            Call calculateArea(rowreader.GetValue(4), "Meter")
                        ElseIf Trim(rowreader.GetValue(8)) = "F" Then
                            Call calculateArea(rowreader.GetValue(4), "Yard")
                        ElseIf Trim(rowreader.GetValue(8)) = "Y" Then
                            Call calculateArea(rowreader.GetValue(4), "Yard")
                        Else
                            cAREA = 0
                        End If
                        ' Example: three rows with cAREA of 2.5, 3 and 0 give pcs = 3 and area =
                        ' 5.5 for this quality.
                        area += Convert.ToDouble(cAREA)
                    End While
                    ' When filtering by order, row 6 of column 8 gets an "Order No" header and
                    ' each data row gets a value in that column.
                    If CheckBox20.Checked Then
                        cWs.Cells(6, 8) = "Order No"
                        ' The leading apostrophe makes Excel store the quality as text, so a value
                        ' such as 0012 keeps its leading zeros.
                        cWs.Cells(r, 5) = "'" & qualityreader.GetValue(0)
                        cWs.Cells(r, 6) = pcs
                        cWs.Cells(r, 7) = area
                        cWs.Cells(r, 8) = rowreader.GetValue(0)
                    Else
                        cWs.Cells(r, 5) = "'" & qualityreader.GetValue(0)
                        cWs.Cells(r, 6) = pcs
                        cWs.Cells(r, 7) = area
                    End If

                    rowreader.Close()
                    con1.Close()
                    ' The quality's subtotals are added to the grand totals and then reset, so the
                    ' next quality's row starts counting from zero.
                    oparea += area
                    opqty += pcs
                    pcs = 0
                    area = 0
                    r += 1

                End While

                qualityreader.Close()
            Catch ex As Exception
                ' Each reader and con1 is closed only when still open, because the error may occur
                ' at any point in the loop. The workbook is then closed unsaved and Excel is shut
                ' down.
                If rowreader IsNot Nothing AndAlso Not rowreader.IsClosed Then rowreader.Close()
                If con1.State <> System.Data.ConnectionState.Closed Then con1.Close()
                If qualityreader IsNot Nothing AndAlso Not qualityreader.IsClosed Then qualityreader.Close()
                MsgBox(ex.Message)
                cWb.Close(False)
                cApp.Quit()
                releaseObject(cWs)
                releaseObject(cWb)
                releaseObject(cApp)
                Return False
            End Try

        ElseIf RadioButton5.Checked Then
            ' In selection mode, each entry in ListBox2 is queried separately with its own quality
            ' as a filter. This yields at most one quality per entry; an entry with no matching
            ' in-stock rows writes no row and leaves r unchanged.
            For i = 0 To ListBox2.Items.Count - 1
                Dim ordQuery As String
                Dim qualityreader As MySqlDataReader
                Dim com As MySqlCommand
                If CheckBox20.Checked Then
                    ordQuery = "select distinct(quality) from finishedstock where instock=1 and quality= @quality and osno=@osno"
                Else
                    ordQuery = "select distinct(quality) from finishedstock where instock=1 and quality= @quality"
                End If
                com = New MySqlCommand(ordQuery, con)
                com.Parameters.AddWithValue("@quality", ListBox2.Items(i))
                com.Parameters.AddWithValue("@osno", ComboBox6.Text)
                qualityreader = com.ExecuteReader
                Dim rowreader As MySqlDataReader
                Dim rowcommand As MySqlCommand
                While qualityreader.Read
                    con1.Open()
                    If CheckBox20.Checked Then
                        ordQuery = "select * from finishedstock where quality=@quality and instock=1 and osno=@osno"
                    Else
                        ordQuery = "select * from finishedstock where quality=@quality and instock=1 "
                    End If
                    rowcommand = New MySqlCommand(ordQuery, con1)
                    rowcommand.Parameters.AddWithValue("@quality", qualityreader.GetValue(0))
                    rowcommand.Parameters.AddWithValue("@osno", ComboBox6.Text)
                    rowreader = rowcommand.ExecuteReader

                    While rowreader.Read
                        pcs += 1
                        If Trim(rowreader.GetValue(8)) = "M" Then
                            Call calculateArea(rowreader.GetValue(4), "Meter")
                        ElseIf Trim(rowreader.GetValue(8)) = "F" Then
                            Call calculateArea(rowreader.GetValue(4), "Yard")
                        ElseIf Trim(rowreader.GetValue(8)) = "Y" Then
                            Call calculateArea(rowreader.GetValue(4), "Yard")
                        Else
                            cAREA = 0
                        End If
                        area += Convert.ToDouble(cAREA)
                    End While
                    If CheckBox20.Checked Then
                        cWs.Cells(6, 8) = "Order No"
                        cWs.Cells(r, 5) = "'" & qualityreader.GetValue(0)
                        cWs.Cells(r, 6) = pcs
                        cWs.Cells(r, 7) = area
                        cWs.Cells(r, 8) = rowreader.GetValue(0)
                    Else
                        cWs.Cells(r, 5) = "'" & qualityreader.GetValue(0)
                        cWs.Cells(r, 6) = pcs
                        cWs.Cells(r, 7) = area
                    End If

                    rowreader.Close()
                    con1.Close()
                    oparea += area
                    opqty += pcs
                    pcs = 0
                    area = 0
                    r += 1

                End While

                qualityreader.Close()
            Next

        End If
        ' The grand total goes two rows below the last data row, leaving one blank row between
        ' them.
        cWs.Cells(r + 2, 5) = "Grand Total:"
        cWs.Cells(r + 2, 6) = opqty
        cWs.Cells(r + 2, 7) = oparea
        ' Excel is shown before the save, so the user sees the filled sheet even if SaveAs fails.
        cApp.Application.Visible = True

        ' Save
        Try
            ' The name is Label7's text plus a timestamp, with underscores instead of slashes and
            ' colons, which file names cannot contain. "H" is the 24-hour hour.
            cWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label7.Text & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
            ' The COM references are released after the save in both outcomes, but Excel is left
            ' open for the user.
            releaseObject(cApp)
            releaseObject(cWb)
            releaseObject(cWs)
        Catch exp As Exception
            MsgBox(exp.Message)
            releaseObject(cApp)
            releaseObject(cWb)
            releaseObject(cWs)
        End Try
    End Function
    ''' <summary>
    ''' Runs finshing once when the form loads.
    ''' </summary>
    Private Sub StockReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        finshing()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The selected item is added to ListBox2 before it is removed from ListBox1, because
        ' removing it first would clear SelectedItem.
        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Quality", vbInformation, "Selection Error")
        Else
            ListBox2.Items.Add(ListBox1.SelectedItem)
            ListBox1.Items.Remove(ListBox1.SelectedItem)
        End If

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim i As Integer = 0
        ' Copies every available quality into the selected list and only then clears the source
        ' list, so the loop indexes a list that does not change.
        For i = 0 To ListBox1.Items.Count - 1
            ListBox2.Items.Add(ListBox1.Items(i))
        Next
        ListBox1.Items.Clear()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' This mirrors Button12 and returns one selected quality to the available list.
        If ListBox2.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Quality", vbInformation, "Selection Error")
        Else
            ListBox1.Items.Add(ListBox2.SelectedItem)
            ListBox2.Items.Remove(ListBox2.SelectedItem)
        End If

    End Sub

    ''' <summary>
    ''' This mirrors Button13 and moves every selected quality back to ListBox1.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim i As Integer = 0
        For i = 0 To ListBox2.Items.Count - 1
            ListBox1.Items.Add(ListBox2.Items(i))
        Next
        ListBox2.Items.Clear()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

    End Sub

    ''' <summary>
    ''' The "selected qualities" choice turns on the pickers and reloads ListBox1 with an empty
    ''' ListBox2, so the user must pick again after every switch.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        ListBox1.Enabled = True
        ListBox2.Enabled = True
        Button12.Enabled = True
        Button13.Enabled = True
        Button14.Enabled = True
        Button15.Enabled = True
        loadquality()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Moves one design from ListBox4 to ListBox3, adding it before removing it for the same
        ' SelectedItem reason as Button12.
        If ListBox4.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Design", vbInformation, "Selection Error")
        Else
            ListBox3.Items.Add(ListBox4.SelectedItem)
            ListBox4.Items.Remove(ListBox4.SelectedItem)
        End If

    End Sub

    ''' <summary>
    ''' Moves every design from ListBox4 to ListBox3.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim i As Integer = 0
        For i = 0 To ListBox4.Items.Count - 1
            ListBox3.Items.Add(ListBox4.Items(i))
        Next
        ListBox4.Items.Clear()
    End Sub

    ''' <summary>
    ''' Moves one design from ListBox3 back to ListBox4.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If ListBox3.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Design", vbInformation, "Selection Error")
        Else
            ListBox4.Items.Add(ListBox3.SelectedItem)
            ListBox3.Items.Remove(ListBox3.SelectedItem)
        End If


    End Sub

    ''' <summary>
    ''' Moves every design from ListBox3 back to ListBox4.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim i As Integer = 0
        For i = 0 To ListBox3.Items.Count - 1
            ListBox4.Items.Add(ListBox3.Items(i))
        Next
        ListBox3.Items.Clear()
    End Sub

    ''' <summary>
    ''' This enables the design pickers and then refills ListBox4, which discards any earlier design
    ''' picks.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ListBox4.Enabled = True
        ListBox3.Enabled = True
        Button19.Enabled = True
        Button18.Enabled = True
        Button17.Enabled = True
        Button16.Enabled = True
        loadDesign()
    End Sub

    ''' <summary>
    ''' This disables the design pickers and still reloads the design lists.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        ListBox4.Enabled = False
        ListBox3.Enabled = False
        Button19.Enabled = False
        Button18.Enabled = False
        Button17.Enabled = False
        Button16.Enabled = False
        loadDesign()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        printDesign()
    End Sub
End Class
