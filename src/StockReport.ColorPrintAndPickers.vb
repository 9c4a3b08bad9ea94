' Builds a per-colour stock summary in an Excel template and drives the list pickers that choose
' which sizes and colours a report covers. printColor reads colour names on the form's connection
' con and, for each colour, reads its in-stock rows on con1, adding up a count and an area through
' calculateArea and the shared field cAREA. Each colour fills one worksheet row from row 7, and a
' grand total goes two rows below the last one. The picker buttons move items between paired list
' boxes, and ListBox5 is the colour list printColor reads in its RadioButton9 mode. Button30 uses
' the radio buttons to pick which print routine runs.
Imports MySql.Data.MySqlClient
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills column 5 with the colour, column 6 with its row count and column 7 with its summed
    ''' area, plus column 8 when filtering by order number. It then saves a timestamped copy of the
    ''' template and leaves Excel open for the user.
    ''' </summary>
    Function printColor() As Boolean
        Dim area As Double
        Dim j, i2 As Integer
        Dim countrecord As Integer = 0
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim misValue As Object = System.Reflection.Missing.Value
        ' j is the next worksheet row to write; data starts at row 7 because row 6 is the header
        ' row, where column 8 gets "Order No".
        j = 7
        area = 0
        i2 = 0
        Dim areaGrand As Double = 0
        Dim countGrand As Integer = 0

        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        ' The template opens from the program folder, and the filled copy is written to a new file
        ' by SaveAs further down.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\color.xls", misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue)
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = ""

        xlWorkSheet.Cells(2, 1) = ""
        ' RadioButton11 reports every colour in stock; RadioButton9 reports only the colours the
        ' user moved into ListBox5.
        If RadioButton11.Checked = True Then
            Dim reader As MySqlDataReader = Nothing
            Dim reader1 As MySqlDataReader = Nothing
            Try
                Dim theQuery1 As String

                ' With CheckBox29 ticked, both the colour list and the per-colour rows are limited
                ' to the order number in ComboBox4.
                If CheckBox29.Checked = True Then
                    theQuery1 = "select distinct(color) from finishedstock where instock=1 and osno=@osno"

                Else
                    theQuery1 = "select distinct(color) from finishedstock where instock=1 "

                End If
                ' The colour list is read on con while the rows for each colour are read on con1,
                ' because a MySQL connection allows only one open data reader at a time.
                Dim cmd As MySqlCommand = New MySqlCommand(theQuery1, con)
                cmd.Parameters.AddWithValue("@osno", ComboBox4.Text)
                reader = cmd.ExecuteReader
                While reader.Read
                    ' con1 is opened for each color and closed further down, after reader1 is closed.
                    ' Close the reader before its connection.
                    con1.Open()
                    Dim theQuery As String

                    If CheckBox29.Checked = True Then
                        theQuery = "select * from finishedstock where color=@color and instock=1 and osno=@osno"
                    Else
                        theQuery = "select * from finishedstock where color=@color and instock=1 "
                    End If
                    Dim cmd1 As MySqlCommand = New MySqlCommand(theQuery, con1)
                    cmd1.Parameters.AddWithValue("@color", reader.GetValue(0).ToString())
                    cmd1.Parameters.AddWithValue("@osno", ComboBox4.Text)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        countrecord = countrecord + 1
                        ' Column 8 holds a unit code: "M" is measured as Meter, and "F" and "Y"
                        ' are both measured as Yard, using the column 4 value.
                        If Trim(reader1.GetValue(8)) = "M" Then
                            Call calculateArea(reader1.GetValue(4), "Meter")
                        ElseIf Trim(reader1.GetValue(8)) = "F" Then
                            Call calculateArea(reader1.GetValue(4), "Yard")

                        ElseIf Trim(reader1.GetValue(8)) = "Y" Then
                            Call calculateArea(reader1.GetValue(4), "Yard")
                        Else
                            ' For any other code, cAREA is zeroed so that the row adds no area but
                            ' still counts toward countrecord.
                            cAREA = 0
                        End If
                        ' Whatever cAREA holds after the branch is added to this colour's running
                        ' area.
                        area = area + cAREA
                    End While
                    If CheckBox29.Checked = True Then
                        xlWorkSheet.Cells(6, 8) = "Order No"
                        ' The leading apostrophe makes Excel store the colour as text rather than
                        ' converting it.
                        xlWorkSheet.Cells(j, 5) = "'" & reader.GetValue(0)
                        xlWorkSheet.Cells(j, 6) = countrecord
                        xlWorkSheet.Cells(j, 7) = area
                        xlWorkSheet.Cells(j, 8) = reader1.GetValue(0)
                    Else
                        xlWorkSheet.Cells(j, 5) = reader.GetValue(0)
                        xlWorkSheet.Cells(j, 6) = countrecord
                        xlWorkSheet.Cells(j, 7) = area
                    End If

                    reader1.Close()
                    con1.Close()
                    ' Per-colour totals go into the grand totals and are then reset. For example,
                    ' a colour with two rows of area 3.0 and 4.5 writes count 2 and area 7.5 on
                    ' row 7, and the next colour starts from zero on row 8.
                    areaGrand = areaGrand + area
                    countGrand = countGrand + countrecord
                    countrecord = 0
                    area = 0
                    j = j + 1
                End While
                reader.Close()
            Catch ex As Exception
                MsgBox("Error in Retriving data: " & ex.Message, MsgBoxStyle.Information, "Error")
            Finally
                ' Cleanup closes the inner reader before con1 and the outer reader last, so an
                ' error in the middle of a colour leaves no reader or connection open.
                If reader1 IsNot Nothing AndAlso Not reader1.IsClosed Then reader1.Close()
                If con1.State = System.Data.ConnectionState.Open Then con1.Close()
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            End Try
        ElseIf RadioButton9.Checked = True Then

            ' Each listed colour is checked for in-stock rows; a colour with none returns no
            ' distinct row and writes nothing.
            For i2 = 0 To ListBox5.Items.Count() - 1
                Dim theQuery As String

                If CheckBox29.Checked = True Then
                    ' The distinct query also filters on @color, so it returns at most the one
                    ' listed colour.
                    theQuery = "select distinct(color) from finishedstock where instock=1 and color=@color and osno=@osno"

                Else
                    theQuery = "select distinct(color) from finishedstock where instock=1 and color=@color"

                End If

                Dim cmd As MySqlCommand = New MySqlCommand(theQuery, con)
                cmd.Parameters.AddWithValue("@color", ListBox5.Items(i2))
                cmd.Parameters.AddWithValue("@osno", ComboBox4.Text)
                Dim reader As MySqlDataReader
                reader = cmd.ExecuteReader
                While reader.Read
                    con1.Open()

                    If CheckBox29.Checked = True Then
                        theQuery = "select * from finishedstock where color=@color and instock=1 and osno=@osno"

                    Else
                        theQuery = "select * from finishedstock where color=@color and instock=1 "

                    End If

                    Dim cmd1 As MySqlCommand = New MySqlCommand(theQuery, con1)
                    cmd1.Parameters.AddWithValue("@color", reader.GetValue(0).ToString())
                    cmd1.Parameters.AddWithValue("@osno", ComboBox4.Text)
                    Dim reader1 As MySqlDataReader
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        countrecord = countrecord + 1
                        If Trim(reader1.GetValue(8)) = "M" Then
                            Call calculateArea(reader1.GetValue(4), "Meter")
                        ElseIf Trim(reader1.GetValue(8)) = "F" Then
                            Call calculateArea(reader1.GetValue(4), "Yard")

                        ElseIf Trim(reader1.GetValue(8)) = "Y" Then
                            Call calculateArea(reader1.GetValue(4), "Yard")
                        Else
                            cAREA = 0
                        End If
                        area = area + cAREA

                    End While
                    If CheckBox29.Checked = True Then
                        xlWorkSheet.Cells(6, 8) = "Order No"
                        xlWorkSheet.Cells(j, 5) = "'" & reader.GetValue(0)
                        xlWorkSheet.Cells(j, 6) = countrecord
                        xlWorkSheet.Cells(j, 7) = area
                        xlWorkSheet.Cells(j, 8) = reader1.GetValue(0)
                    Else
                        xlWorkSheet.Cells(j, 5) = reader.GetValue(0)
                        xlWorkSheet.Cells(j, 6) = countrecord
                        xlWorkSheet.Cells(j, 7) = area
                    End If
                    reader1.Close()

                    con1.Close()
                    areaGrand = areaGrand + area
                    countGrand = countGrand + countrecord
                    countrecord = 0
                    area = 0
                    j = j + 1
                End While
                reader.Close()
            Next

        End If

        ' Grand totals go two rows below the last colour row. For example, three colours fill rows
        ' 7 to 9, j ends at 10, and the totals land on row 12.
        xlWorkSheet.Cells(j + 2, 5) = "Grand Total:"
        xlWorkSheet.Cells(j + 2, 6) = countGrand
        xlWorkSheet.Cells(j + 2, 7) = areaGrand
        ' Excel is shown before saving, so the filled sheet is visible even if the save fails.
        xlApp.Application.Visible = True
        Try
            ' The file name is Label19's text, then the current date and time as day_month_year
            ' hour_minute_second, with dots and colons avoided.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label19.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")

        End Try
    End Function

    ''' <summary>
    ''' Moves the highlighted size from ListBox8 into ListBox7; with nothing highlighted it only
    ''' shows a message.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If ListBox8.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in  Size", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ListBox7.Items.Add(ListBox8.SelectedItem)
        ' Items.Remove drops the first item equal to the selection, so only one copy of a
        ' duplicated value moves.
        ListBox8.Items.Remove(ListBox8.SelectedItem)
    End Sub
    ''' <summary>
    ''' This mode turns off the size pickers so the user cannot choose sizes, reloads the size list,
    ''' and hides ComboBox2.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        ListBox8.Enabled = False
        ListBox7.Enabled = False
        Button29.Enabled = False
        Button28.Enabled = False
        Button27.Enabled = False
        Button26.Enabled = False
        Call loadSize()
        GroupBox1.Visible = True
        ComboBox2.Visible = False
    End Sub
    ''' <summary>
    ''' This mode turns the size pickers back on so the user can choose sizes; unlike RadioButton14,
    ''' it leaves ComboBox2 as it is.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        ListBox8.Enabled = True
        ListBox7.Enabled = True
        Button29.Enabled = True
        Button28.Enabled = True
        Button27.Enabled = True
        Button26.Enabled = True
        Call loadSize()
        GroupBox1.Visible = True
    End Sub
    ''' <summary>
    ''' Copies every ListBox8 item, in order, to the end of ListBox7, then empties ListBox8.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        Dim i As Integer
        For i = 0 To ListBox8.Items.Count() - 1
            ListBox7.Items.Add(ListBox8.Items(i))
        Next
        ListBox8.Items.Clear()
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        If ListBox7.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Size", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ListBox8.Items.Add(ListBox7.SelectedItem)
        ListBox7.Items.Remove(ListBox7.SelectedItem)
    End Sub

    ''' <summary>
    ''' Returns every chosen size to ListBox8, appending after the items already there.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Dim i As Integer
        For i = 0 To ListBox7.Items.Count() - 1
            ListBox8.Items.Add(ListBox7.Items(i))
        Next
        ListBox7.Items.Clear()
    End Sub
    ''' <summary>
    ''' The conditions are tried in order, so RadioButton13 alone always runs chartprnt; if no
    ''' pairing matches, the click does nothing.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If RadioButton13.Checked = True Then
            Call chartprnt()
        ElseIf RadioButton16.Checked = True And RadioButton14.Checked = True Then
            Call chartprnt()
        ElseIf RadioButton12.Checked = True And RadioButton17.Checked = True Then
            Call prnt_crptnowise()
        ElseIf RadioButton14.Checked = True And RadioButton17.Checked = True Then
            Call prnt_crptnowisall()
        ElseIf RadioButton12.Checked = True And RadioButton15.Checked = True Then
            Call printSize()
        ElseIf RadioButton14.Checked = True And RadioButton15.Checked = True Then
            Call printSize()
        ElseIf RadioButton12.Checked = True And RadioButton16.Checked = True Then
            Call chartprnt()
        End If

    End Sub
    ''' <summary>
    ''' Moves the highlighted colour into ListBox5, which is the list printColor reads in
    ''' RadioButton9 mode.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If ListBox6.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Color", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ListBox5.Items.Add(ListBox6.SelectedItem)
        ListBox6.Items.Remove(ListBox6.SelectedItem)
    End Sub

    ''' <summary>
    ''' Moves every available colour into ListBox5, then clears ListBox6.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim i As Integer
        For i = 0 To ListBox6.Items.Count() - 1
            ListBox5.Items.Add(ListBox6.Items(i))
        Next
        ListBox6.Items.Clear()
    End Sub

    ''' <summary>
    ''' Returns the highlighted chosen colour to ListBox6, or shows a message if none is
    ''' highlighted.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        If ListBox5.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Color", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ListBox6.Items.Add(ListBox5.SelectedItem)
        ListBox5.Items.Remove(ListBox5.SelectedItem)
    End Sub

    ''' <summary>
    ''' Returns every chosen colour to ListBox6 and leaves ListBox5 empty.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim i As Integer
        For i = 0 To ListBox5.Items.Count() - 1
            ListBox6.Items.Add(ListBox5.Items(i))
        Next
        ListBox5.Items.Clear()
    End Sub
    ''' <summary>
    ''' Holds the text after the separator from the most recent SeperateSize call.
    ''' </summary>
    Dim Bre As String
    ''' <summary>
    ''' Splits a size at its first "x" or "X": Len gets the trimmed text before it and Bre the
    ''' trimmed text after it. For example, "5 x 8" gives "5" and "8", and "5x8x2" gives "5" and
    ''' "8x2".
    ''' </summary>
    Function SeperateSize(ByVal CarpetSize As String) As Boolean
        ' Both parts are cleared first, so a size with no separator leaves both empty instead of
        ' keeping the previous call's values.
        Len = ""
        Bre = ""
        For i = 1 To CarpetSize.Length

            If (Mid(CarpetSize, i, 1) = "x") Or (Mid(CarpetSize, i, 1) = "X") Then
                Len = Trim(Mid(CarpetSize, 1, i - 1))
                Bre = Trim(Mid(CarpetSize, i + 1))
                Exit For
            End If
        Next
    End Function
End Class
