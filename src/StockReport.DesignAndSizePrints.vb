' Builds Excel stock reports from in-stock rows of the finishedstock table, grouped by design in
' one method and by size in the other. Each method opens a template workbook, takes either every
' distinct in-stock value or only the values listed in a list box, and for each value reads all
' matching rows on a second connection, counting them and summing the area that calculateArea
' leaves in the shared field cAREA. One line per group is written from row 7 down, followed by a
' grand total, and then Excel is made visible and the workbook is saved under a timestamped name.
' The outer reader runs on con, which is never opened here and so must already be open, while each
' inner query runs on con1, opened and closed once per group.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class StockReport
    Public Function printDesign() As Boolean

        ' counter and sum gather the piece count and area of the current group and are reset after
        ' its row is written; grandqty and grandsum gather across all groups. i is the sheet row
        ' to write next, starting at 7 under the template headings.
        Dim counter As Integer = 0
        Dim i As Integer = 7
        Dim sum As Double = 0
        Dim j As Integer = 0
        Dim grandsum As Double = 0
        Dim grandqty As Integer = 0

        'creating instance of excel
        Dim xlApp As Excel.Application = New Excel.ApplicationClass

        'opening workbook
        Dim xlWB As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\design.xls")
        'opening worksheet
        Dim xlWS As Excel.Worksheet = xlWB.Worksheets("sheet1")
        ' Blanks cells A1 and A2 of the template before any data is written.
        xlWS.Cells(1, 1) = ""
        xlWS.Cells(2, 1) = ""

        ' RadioButton8 reports every in-stock design and RadioButton6 only the designs listed in
        ' ListBox3. If neither is checked, no group rows are written and the total line lands on
        ' row 9 with 0 and 0.
        If RadioButton8.Checked = True Then
            Dim dr As MySqlDataReader = Nothing
            Dim dr2 As MySqlDataReader = Nothing
            Try
                Dim query As String
                Dim mycmd, mycmd2 As MySqlCommand

                ' With CheckBox19 checked, both queries are limited to the order number typed or
                ' chosen in ComboBox5.
                If CheckBox19.Checked Then
                    query = "select distinct(design) from finishedstock where instock=1 and osno=@osno"
                Else
                    query = "select distinct(design) from finishedstock where instock=1 "
                End If
                mycmd = New MySqlCommand(query, con)
                mycmd.Parameters.AddWithValue("@osno", ComboBox5.Text)
                dr = mycmd.ExecuteReader
                Do While dr.Read
                    ' A MySqlConnection allows only one open reader, and dr still holds con, so
                    ' each group's detail query needs con1. It is opened here and closed after the
                    ' group, so it must be closed on entry.
                    con1.Open()
                    If CheckBox19.Checked Then
                        query = "select * from finishedstock where design=@design and instock=1 and osno=@osno"
                    Else
                        query = "select * from finishedstock where design=@design and instock=1 "
                    End If

                    mycmd2 = New MySqlCommand(query, con1)
                    mycmd2.Parameters.AddWithValue("@design", dr.GetValue(0))
                    mycmd2.Parameters.AddWithValue("@osno", ComboBox5.Text)
                    dr2 = mycmd2.ExecuteReader
                    While dr2.Read
                        counter += 1
                        ' Column 8 holds the unit code and column 4 the measurement that
                        ' calculateArea turns into cAREA. A code other than M, F or Y skips
                        ' calculateArea and counts as area 0.
                        If Trim(dr2.GetValue(8)) = "M" Then
                            calculateArea(dr2.GetValue(4), "Meter")
                        ElseIf Trim(dr2.GetValue(8)) = "F" Then
                            calculateArea(dr2.GetValue(4), "Yard")
                        ElseIf Trim(dr2.GetValue(8)) = "Y" Then
                            calculateArea(dr2.GetValue(4), "Yard")
                        Else
                            cAREA = 0
                        End If

                        ' cAREA is a class field that calculateArea sets as a side effect, so it
                        ' is read right after the branch above and before the next row can
                        ' overwrite it.
                        sum += Convert.ToDouble(cAREA)
                    End While

                    If CheckBox19.Checked Then
                        xlWS.Cells(6, 8) = "Order No"
                        ' The leading apostrophe makes Excel store the design as text, so a design
                        ' that looks like a number is not converted and keeps its exact form.
                        xlWS.Cells(i, 5) = "'" & dr.GetValue(0)
                        xlWS.Cells(i, 6) = counter
                        xlWS.Cells(i, 7) = sum
                        xlWS.Cells(i, 8) = dr2.GetValue(0)
                    Else
                        xlWS.Cells(i, 5) = "'" & dr.GetValue(0)
                        xlWS.Cells(i, 6) = counter
                        xlWS.Cells(i, 7) = sum
                    End If


                    dr2.Close()
                    con1.Close()

                    ' The group totals go into the grand totals before the reset; without the
                    ' reset, each later row would also include every earlier group.
                    grandsum += sum
                    grandqty += counter
                    counter = 0
                    sum = 0
                    i = i + 1
                Loop
                dr.Close()

            Catch ex As Exception
                ' After an error, the rows already written stay in the sheet, and the total line
                ' and save still run with the partial sums.
                MsgBox("Error in Retriving data: " & ex.Message, MsgBoxStyle.Information, "Error")
            Finally
                ' Closing the inner reader before con1, and the outer reader last, frees both
                ' connections even when a failure happens mid-group, so the next report can use
                ' them.
                If dr2 IsNot Nothing AndAlso Not dr2.IsClosed Then dr2.Close()
                If con1.State = System.Data.ConnectionState.Open Then con1.Close()
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            End Try

        ElseIf RadioButton6.Checked = True Then
            Dim query As String
            Dim mycmd, mycmd2 As MySqlCommand
            Dim dr, dr2 As MySqlDataReader
            ' Each ListBox3 item is queried separately, so rows follow the list order. An item
            ' with no in-stock rows returns nothing and writes no row. This branch has no Try, so
            ' a database error reaches the caller.
            For j = 0 To ListBox3.Items.Count - 1
                If CheckBox19.Checked Then
                    query = "select distinct(design) from finishedstock where instock=1 and design= @item and osno=@osno"
                Else
                    query = "select distinct(design) from finishedstock where instock=1 and design= @item"
                End If


                mycmd = New MySqlCommand(query, con)
                mycmd.Parameters.AddWithValue("@item", CStr(ListBox3.Items(j)))
                mycmd.Parameters.AddWithValue("@osno", ComboBox5.Text)
                dr = mycmd.ExecuteReader
                Do While dr.Read
                    con1.Open()
                    If CheckBox19.Checked Then
                        query = "select * from finishedstock where design=@design and instock=1 and osno=@osno"
                    Else
                        query = "select * from finishedstock where design=@design and instock=1 "
                    End If

                    mycmd2 = New MySqlCommand(query, con1)
                    mycmd2.Parameters.AddWithValue("@design", dr.GetValue(0))
                    mycmd2.Parameters.AddWithValue("@osno", ComboBox5.Text)
                    dr2 = mycmd2.ExecuteReader
                    While dr2.Read
                        counter += 1
                        If Trim(dr2.GetValue(8)) = "M" Then
                            calculateArea(dr2.GetValue(4), "Meter")
                        ElseIf Trim(dr2.GetValue(8)) = "F" Then
                            calculateArea(dr2.GetValue(4), "Yard")
                        ElseIf Trim(dr2.GetValue(8)) = "Y" Then
                            calculateArea(dr2.GetValue(4), "Yard")
                        Else
                            cAREA = 0
                        End If

                        sum += Convert.ToDouble(cAREA)
                    End While


                    If CheckBox19.Checked Then
                        xlWS.Cells(6, 8) = "Order No"
                        xlWS.Cells(i, 5) = "'" & dr.GetValue(0)
                        xlWS.Cells(i, 6) = counter
                        xlWS.Cells(i, 7) = sum
                        xlWS.Cells(i, 8) = dr2.GetValue(0)
                    Else
                        xlWS.Cells(i, 5) = "'" & dr.GetValue(0)
                        xlWS.Cells(i, 6) = counter
                        xlWS.Cells(i, 7) = sum
                    End If


                    dr2.Close()
                    con1.Close()

                    grandsum += sum
                    grandqty += counter
                    counter = 0
                    sum = 0
                    i = i + 1
                Loop
                dr.Close()
            Next
        End If
        ' i already points one past the last group row, so i + 2 leaves one blank row. For
        ' example, three groups fill rows 7 to 9, i becomes 10, and the total goes on row 12.
        xlWS.Cells(i + 2, 5) = "Grand Total:"
        xlWS.Cells(i + 2, 6) = grandqty
        xlWS.Cells(i + 2, 7) = grandsum
        'making excel visible to user
        xlApp.Application.Visible = True

        Try
            ' The name uses the label text plus an unpadded 24-hour timestamp, and SaveAs keeps
            ' Excel's default format for the extension. Excel is already visible, so the report
            ' stays open for the user after the save.
            xlWB.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label14.Text & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
            ' The COM objects are released only after a successful save. If SaveAs throws, the
            ' catch below shows a message and these calls are skipped.
            releaseObject(xlApp)
            releaseObject(xlWB)
            releaseObject(xlWS)
        Catch ex As Exception

            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Builds the same report as printDesign but grouped by the siz column, using size.xls, the
    ''' filter controls RadioButton14, RadioButton12, ListBox7, CheckBox28 and ComboBox3, and
    ''' Label24 for the file name.
    ''' </summary>
    Public Function printSize() As Boolean

        Dim counter As Integer = 0
        Dim i As Integer = 7
        Dim sum As Double = 0
        Dim j As Integer = 0
        Dim grandsum As Double = 0
        Dim grandqty As Integer = 0
        Dim unit As String

        'creating instance of excel
        Dim xlApp As Excel.Application = New Excel.ApplicationClass

        'opening workbook
        Dim xlWB As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\size.xls")
        'opening worksheet
        Dim xlWS As Excel.Worksheet = xlWB.Worksheets("sheet1")
        xlWS.Cells(1, 1) = ""
        xlWS.Cells(2, 1) = ""

        ' RadioButton14 reports every in-stock size and RadioButton12 only the sizes listed in
        ' ListBox7. Neither branch has a Try, so a database error leaves con1 and any reader open
        ' and reaches the caller.
        If RadioButton14.Checked = True Then
            Dim query As String
            Dim mycmd, mycmd2 As MySqlCommand
            Dim dr, dr2 As MySqlDataReader
            If CheckBox28.Checked Then
                query = "select distinct(siz) from finishedstock where instock=1 and osno=@osno"
            Else
                query = "select distinct(siz) from finishedstock where instock=1 "
            End If

            mycmd = New MySqlCommand(query, con)
            mycmd.Parameters.AddWithValue("@osno", ComboBox3.Text)
            dr = mycmd.ExecuteReader
            Do While dr.Read
                con1.Open()
                If CheckBox28.Checked Then
                    query = "select * from finishedstock where siz=@siz and instock=1  and osno=@osno"
                Else
                    query = "select * from finishedstock where siz=@siz and instock=1 "
                End If


                mycmd2 = New MySqlCommand(query, con1)
                mycmd2.Parameters.AddWithValue("@siz", dr.GetValue(0))
                mycmd2.Parameters.AddWithValue("@osno", ComboBox3.Text)
                dr2 = mycmd2.ExecuteReader
                While dr2.Read
                    unit = ""
                    ' Column 8 is read into a String and trimmed, so a code stored with padding,
                    ' such as "M ", still matches "M".
                    unit = dr2.GetValue(8)
                    unit = Trim(unit)
                    counter += 1
                    If unit = "M" Then
                        calculateArea(dr2.GetValue(4), "Meter")
                    ElseIf unit = "F" Then
                        ' Here the code F is passed to calculateArea as "Feet", while M and Y go
                        ' as "Meter" and "Yard"; any other code counts as area 0.
                        calculateArea(dr2.GetValue(4), "Feet")
                    ElseIf unit = "Y" Then
                        calculateArea(dr2.GetValue(4), "Yard")
                    Else
                        cAREA = 0
                    End If

                    sum += Convert.ToDouble(cAREA)
                End While

                ' Unlike the design report, the size is written without an apostrophe, so Excel
                ' may treat a numeric-looking size as a number.
                xlWS.Cells(i, 5) = dr.GetValue(0)
                xlWS.Cells(i, 6) = counter
                xlWS.Cells(i, 7) = sum
                dr2.Close()
                ' con1 is closed once per size so the next size can open it again.
                con1.Close()

                grandsum += sum
                grandqty += counter
                counter = 0
                sum = 0
                i = i + 1
            Loop
            dr.Close()
        ElseIf RadioButton12.Checked = True Then
            Dim query As String
            Dim mycmd, mycmd2 As MySqlCommand
            Dim dr, dr2 As MySqlDataReader
            For j = 0 To ListBox7.Items.Count - 1
                If CheckBox28.Checked Then
                    query = "select distinct(siz) from finishedstock where instock=1 and siz= @item and osno=@osno "
                Else
                    query = "select distinct(siz) from finishedstock where instock=1 and siz= @item "
                End If

                mycmd = New MySqlCommand(query, con)
                mycmd.Parameters.AddWithValue("@item", CStr(ListBox7.Items(j)))
                mycmd.Parameters.AddWithValue("@osno", ComboBox3.Text)
                dr = mycmd.ExecuteReader
                Do While dr.Read
                    con1.Open()
                    If CheckBox28.Checked Then
                        query = "select * from finishedstock where siz=@siz and instock=1  and osno=@osno "
                    Else
                        query = "select * from finishedstock where siz=@siz and instock=1 "
                    End If


                    mycmd2 = New MySqlCommand(query, con1)
                    mycmd2.Parameters.AddWithValue("@siz", dr.GetValue(0))
                    mycmd2.Parameters.AddWithValue("@osno", ComboBox3.Text)
                    dr2 = mycmd2.ExecuteReader
                    While dr2.Read
                        counter += 1
                        unit = ""
                        unit = dr2.GetValue(8)
                        unit = Trim(unit)
                        If unit = "M" Then
                            calculateArea(dr2.GetValue(4), "Meter")
                        ElseIf unit = "F" Then
                            calculateArea(dr2.GetValue(4), "Feet")
                        ElseIf unit = "Y" Then
                            calculateArea(dr2.GetValue(4), "Yard")
                        Else
                            cAREA = 0
                        End If

                        sum += Convert.ToDouble(cAREA)
                    End While

                    ' In the listed-size mode, the Order No column is controlled by RadioButton17,
                    ' not by CheckBox28, which only filters the queries.
                    If RadioButton17.Checked Then
                        xlWS.Cells(6, 8) = "Order No"
                        xlWS.Cells(i, 5) = dr.GetValue(0)
                        xlWS.Cells(i, 6) = counter
                        xlWS.Cells(i, 7) = sum
                        xlWS.Cells(i, 8) = dr2.GetValue(0)
                    Else
                        xlWS.Cells(i, 5) = dr.GetValue(0)
                        xlWS.Cells(i, 6) = counter
                        xlWS.Cells(i, 7) = sum
                    End If


                    dr2.Close()
                    con1.Close()

                    grandsum += sum
                    grandqty += counter
                    counter = 0
                    sum = 0
                    i = i + 1
                Loop
                dr.Close()

            Next
        End If
        ' As in printDesign, the total sits two rows below the last size row, or on row 9 when
        ' nothing was written.
        xlWS.Cells(i + 2, 5) = "Grand Total:"
        xlWS.Cells(i + 2, 6) = grandqty
        xlWS.Cells(i + 2, 7) = grandsum
        'making excel visible to user
        xlApp.Application.Visible = True

        ' This save is not wrapped in a Try, so a failure reaches the caller and the releaseObject
        ' calls below are skipped while Excel stays open and visible.
        xlWB.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label24.Text & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
        releaseObject(xlApp)
        releaseObject(xlWB)
        releaseObject(xlWS)
    End Function

End Class
