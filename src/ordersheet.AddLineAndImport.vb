' Adds order lines to the order sheet form, either one line typed into the form or many lines read
' row by row from an Excel workbook through Office interop. Each candidate line passes the same
' gates in order: check_size, a bale number duplicate test against the list, a lookup of existing
' order sheet numbers in MySQL over con, quantity and rate checks, and ValidateText. Only then
' does totqnty grow and AddToList run. Rows read from Excel can also need a confirmation from the
' user first. Once reading stops, the Excel objects are released through releaseObject. addToTemp
' writes a header, then one list row per call, to two files under the data folder.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports Microsoft.Office.Interop
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With ChkorderExel ticked, the handler loops over worksheet rows and fills the form's text
    ''' boxes from each row before running the checks. Otherwise it checks and adds the single line
    ''' already on the form. Any failed check exits the whole handler.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim totBales As String = txtBales.Text
        Dim js As String

        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        If ChkorderExel.Checked Then

            ' Order sheet number and buyer code are required before Excel is started; neither is
            ' changed by the import loop.
            If txtordersheet.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", MsgBoxStyle.Exclamation, "Required")
                txtordersheet.Focus()
                Exit Sub
            End If
            If txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", MsgBoxStyle.Exclamation, "Required")
                txtbuyercode.Focus()
                Exit Sub
            End If

            Dim oApp As Microsoft.Office.Interop.Excel.Application
            Dim oBook As Microsoft.Office.Interop.Excel.Workbook
            Dim oWSht As Microsoft.Office.Interop.Excel.Worksheet

            ' The workbook is first looked for under the application folder's Common Files\BO
            ' path. If opening fails, D:\BO.xls is tried, and a second failure ends the handler.
            Try
                oApp = New Microsoft.Office.Interop.Excel.Application
                oBook = oApp.Workbooks.Open(Application.StartupPath & "\Common Files\BO\BO.xls")
            Catch ex As Exception
                MsgBox(" Excel Sheet not Found, Please Put it D:\BO.xls !", MsgBoxStyle.Information, "Excel Sheet not Found")
                oApp.Workbooks.Close()
                Try
                    oBook = oApp.Workbooks.Open("D:\BO.xls")
                Catch eex As Exception
                    MsgBox(" Excel Sheet not Found, Please Put it D:\BO.xls !", MsgBoxStyle.Information, "Excel Sheet not Found")
                    oApp.Workbooks.Close()
                    Exit Sub
                End Try
            End Try
            ' Only the sheet named sheet1 is read.
            oWSht = oBook.Worksheets("sheet1")
            Dim starting_No As Integer = 4 ''Excel Bo no start from here
            Dim exel_S_No As Integer = 0
            Try

                ' The typed value is converted to Integer. A cancelled prompt or non-numeric text
                ' raises an exception, and the start row falls back to 4.
                starting_No = InputBox("Please enter starting Excel S. No. '" & starting_No & "'", 64, , , )
            Catch ex As Exception
                starting_No = 4
            End Try
            Try

                txtquality.Text = InputBox("Please enter Quality.", 64, , , )
            Catch ex As Exception
                txtquality.Text = "Tuffted."
            End Try
            Try
                ' Weight is asked for only when the box is empty; the catch puts 2.1 in the box.
                If txtweight.Text = "" Then
                    txtweight.Text = InputBox("Please Enter Design Lagat Weight in Kg.", 64, , , )
                End If
            Catch ex As Exception
                txtweight.Text = 2.1
            End Try


            Dim xlRange As Microsoft.Office.Interop.Excel.Range
            xlRange = oWSht.UsedRange
            ' Rows run from the chosen start up to the used range's row count, and columns run
            ' from 2 up to its column count, so column 1 is never read.
            For row = starting_No To xlRange.Rows.Count
                For j = 2 To xlRange.Columns.Count
                    Dim cellVal As Object = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range)
                    ' Columns 5 and 7 and any column past 8 are skipped. The columns used are 2
                    ' quantity, 3 design and colour, 4 buyer design, 6 size and shape, and 8 rate.
                    If j = 5 Or j = 7 Or j > 8 Then

                    ElseIf j = 2 Then
                        Try

                            txtquantity.Text = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value
                            ' A blank quantity marks an empty row. The first blank after an added
                            ' row jumps to the total label and moves on to the next row; a second
                            ' blank in a row jumps to closeExcel and ends the import. For example,
                            ' with data in rows 4 and 5 and rows 6 and 7 blank, row 6 is skipped
                            ' and row 7 closes Excel.
                            If txtquantity.Text = "" Then
                                exel_S_No = exel_S_No + 1
                                If exel_S_No = 1 Then
                                    GoTo total
                                Else
                                    GoTo closeExcel
                                End If
                            End If


                        Catch ex As Exception
                            ' An error reading the quantity cell closes the workbook, quits Excel,
                            ' releases the three interop objects and leaves the column loop.
                            oBook.Close()
                            oApp.Quit()
                            releaseObject(oApp)
                            releaseObject(oBook)
                            releaseObject(oWSht)
                            Exit For
                        End Try
                    ElseIf j = 3 Then
                        Dim Nparts As Boolean = False
                        Dim nop As String = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value
                        If nop <> "" Then
                            Dim des As String
                            Dim color As String
                            ' The cell is split at its first space, so "ROSE DARK BLUE" gives
                            ' design "ROSE" and colour "DARK BLUE". With no space, the whole cell
                            ' becomes the design and the colour is "-"; an empty cell prompts for
                            ' both.
                            For p = 1 To nop.Length
                                If Mid(nop, p, 1) = " " Or Mid(nop, p, 1) = " " Then

                                    des = Mid(nop, 1, p - 1)
                                    color = Mid(nop, p + 1)
                                    Nparts = True
                                    Exit For
                                End If
                            Next
                            Try
                                If Nparts = True Then
                                    txtdesign.Text = des
                                    txtcolor.Text = color
                                Else
                                    txtdesign.Text = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value
                                    txtcolor.Text = "-"

                                End If

                            Catch ex As Exception
                                txtdesign.Text = InputBox("Please enter Order Design.", 64, , , )
                                txtcolor.Text = InputBox("Please enter Order Colour.", 64, , , )

                            End Try

                        Else
                            txtdesign.Text = InputBox("Please enter Order Design.", 64, , , )
                            txtcolor.Text = InputBox("Please enter Order Colour.", 64, , , )

                        End If


                    ElseIf j = 4 Then
                        TxtByrdgn.Text = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value
                    ElseIf j = 5 Then

                    ElseIf j = 6 Then

                        ' Shape defaults to "-", so it keeps that value when the cell has no
                        ' space.
                        txtshape.Text = "-"
                        Dim Nparts As Boolean = False
                        Dim nop As String = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value
                        If nop <> "" Then
                            Dim size As String
                            Dim shape As String
                            ' The cell is split like column 3, so "5x8 RECT" gives size "5x8" and
                            ' shape "RECT"; with no space, the whole cell is the size.
                            For p = 1 To nop.Length
                                Try

                                    If Mid(nop, p, 1) = " " Or Mid(nop, p, 1) = " " Then

                                        size = Mid(nop, 1, p - 1)
                                        shape = Mid(nop, p + 1)
                                        Nparts = True
                                        Exit For
                                    End If
                                Catch
                                End Try
                            Next
                            Try
                                If Nparts = True Then
                                    txtsize.Text = size
                                    txtshape.Text = shape

                                Else
                                    txtsize.Text = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value

                                End If

                            Catch ex As Exception
                                txtsize.Text = InputBox("Please enter Order Size.", 64, , , )
                                txtshape.Text = InputBox("Please enter Order Shape.", 64, , , )
                            End Try

                        Else
                            ' An empty size cell prompts only for the size, and the shape stays
                            ' "-".
                            txtsize.Text = InputBox("Please enter Order Size.", 64, , , )


                        End If

                    ElseIf j = 7 Then

                    ElseIf j = 8 Then
                        Try
                            ' The rate is formatted to two decimals, so 12.5 becomes "12.50". An
                            ' empty result or a conversion error leads to a prompt for the sale
                            ' rate.
                            txtRate.Text = Format(CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).Value, "0.00")
                            If txtRate.Text = "" Then

                                txtRate.Text = InputBox("Please enter Sale Rate.", 64, , , )
                            End If
                        Catch eex As Exception
                            txtRate.Text = CType(xlRange.Cells(row, j), Microsoft.Office.Interop.Excel.Range).value
                            txtRate.Text = InputBox("Please enter Sale Rate.", 64, , , )
                        End Try

                    End If
                Next
                ' With CheckBox4 ticked, each row's values are put to the user first, and
                ' answering No ends the handler.
                If CheckBox4.Checked Then
                    Dim itm As New DialogResult
                    itm = MsgBox("Please Check Quality,Design,Colour,Size,Quantity,Weight,Rate? It,s right and Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")
                    If itm = Windows.Forms.DialogResult.Yes Then

                    Else
                        Exit Sub
                    End If
                End If
                If Not check_size(txtsize.Text) Then
                    Exit Sub
                End If
                ' The bale text is cut at its first hyphen and trimmed, so "12 - 15" becomes "12";
                ' text without a hyphen is kept whole.
                For pos = 1 To totBales.Length
                    If Mid(totBales, pos, 1) = "-" Then
                        totBales = (Mid(totBales, 1, pos - 1))

                        totBales = Trim(totBales)

                        Exit For

                    End If
                Next
                ' Column 7 of every list row is cut the same way, and a match with the new bale
                ' number stops the add.
                For l = 0 To list.Items.Count - 1

                    js = list.Items(l).SubItems(7).Text
                    For pos = 1 To js.Length
                        If Mid(js, pos, 1) = "-" Then

                            js = Mid(js, 1, pos - 1)
                            js = Trim(js)

                            Exit For
                        End If

                    Next
                    If totBales = js Then
                        MsgBox("This Bale No Already Exists !", MsgBoxStyle.Information, "Bale No Exists")
                        Exit Sub
                    End If
                Next


                ' Every distinct osno in the ordersheet table is read and compared with the order
                ' sheet number. On a match the user is asked whether to continue: Yes leaves the
                ' loop and goes on, while No closes the reader and ends the handler. A database
                ' error closes the reader, shows the message and ends the handler.
                Try
                    Dim strr = "Select distinct(osno) from ordersheet "
                    cmd = New MySqlCommand(strr, con)
                    dr = cmd.ExecuteReader
                    While dr.Read
                        If Not dr.IsDBNull(0) Then

                            If dr.GetString(0) = txtordersheet.Text Then

                                Dim itm As New DialogResult
                                itm = MsgBox("This Order No.Already Exists.Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")
                                If itm = Windows.Forms.DialogResult.Yes Then
                                    Exit While
                                Else
                                    dr.Close()
                                    Exit Sub
                                End If

                            End If


                        End If


                    End While
                    dr.Close()
                Catch ex As Exception
                    If dr IsNot Nothing Then dr.Close()
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit Sub

                End Try


                ' In the Excel path an empty rate is set to 0 instead of being prompted for, so
                ' the row can still be added.
                If txtquantity.Text = "" Then
                    txtquantity.Focus()
                    MsgBox("Please enter quantity.", MsgBoxStyle.Exclamation, "Define Quantity")
                Else
                    If txtRate.Text = "" Then
                        txtRate.Text = 0
                    End If
                End If

                Dim st As Boolean
                ' If ValidateText returns False, the handler ends without adding the row.
                st = ValidateText()
                If Not st = False Then
                Else


                    Exit Sub
                End If


                ' The quantity text is converted to Double and added to the running total before
                ' AddToList is called.
                totqnty = totqnty + CType(txtquantity.Text, Double)
                AddToList()

                starting_No = starting_No + 1
                exel_S_No = 0
' The label sits on the row loop's Next, so a jump here skips the rest of that row's processing.
total:      Next

' Execution reaches this point after a second consecutive blank quantity row, or when the row loop
' passes the last used row.
closeExcel:
            oBook.Close()
            oApp.Quit()
            releaseObject(oApp)
            releaseObject(oBook)
            releaseObject(oWSht)
        Else
            ' The manual path runs the same size, bale and order sheet checks as the Excel path.
            ' Unlike the Excel path, an empty quantity or rate ends the handler instead of
            ' defaulting.
            If Not check_size(txtsize.Text) Then
                Exit Sub
            End If
            For pos = 1 To totBales.Length
                If Mid(totBales, pos, 1) = "-" Then
                    totBales = (Mid(totBales, 1, pos - 1))

                    totBales = Trim(totBales)

                    Exit For

                End If
            Next
            For l = 0 To list.Items.Count - 1

                js = list.Items(l).SubItems(7).Text
                For pos = 1 To js.Length
                    If Mid(js, pos, 1) = "-" Then

                        js = Mid(js, 1, pos - 1)
                        js = Trim(js)

                        Exit For
                    End If

                Next
                If totBales = js Then
                    MsgBox("This Bale No Already Exists !", MsgBoxStyle.Information, "Bale No Exists")
                    Exit Sub
                End If
            Next


            Try
                Dim strr = "Select distinct(osno) from ordersheet "
                cmd = New MySqlCommand(strr, con)
                dr = cmd.ExecuteReader
                While dr.Read
                    If Not dr.IsDBNull(0) Then

                        If dr.GetString(0) = txtordersheet.Text Then

                            Dim itm As New DialogResult
                            itm = MsgBox("This Order No.Already Exists.Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")
                            If itm = Windows.Forms.DialogResult.Yes Then
                                Exit While
                            Else
                                dr.Close()
                                Exit Sub
                            End If

                        End If


                    End If


                End While
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub

            End Try


            If txtquantity.Text = "" Then
                txtquantity.Focus()
                MsgBox("Please enter quantity.", MsgBoxStyle.Exclamation, "Define Quantity")
                Exit Sub
            End If
            If txtRate.Text = "" Then
                txtRate.Focus()
                MsgBox("Please enter Rate or 0 ", MsgBoxStyle.Exclamation, "Define Rate")
                Exit Sub
            End If

            Dim st As Boolean
            st = ValidateText()
            If Not st = False Then
            Else


                Exit Sub
            End If
            totqnty = totqnty + CType(txtquantity.Text, Double)
            AddToList()

        End If
    End Sub

    ''' <summary>
    ''' Releases the runtime callable wrapper of a COM object. The Finally block runs GC.Collect
    ''' whether or not the release raised an error.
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

    Function addToTemp() As Boolean
        Dim statusString As String = Application.StartupPath & "\data\tempstatus.exe"
        Dim tempSttring As String = Application.StartupPath & "\data\ostemp.exe"
        Dim os As String
        If rdMeter.Checked Then
            os = "M"
        ElseIf rdFeet.Checked Then
            os = "F"
        ElseIf RadioButton1.Checked Then
            os = "Y"
        ElseIf RadioButton2.Checked Then
            os = "I"

        ElseIf RadioButton3.Checked Then
            os = "P"

        End If
        ' A list of exactly one item means the first line of an order. Both files are then
        ' recreated in Output mode, discarding their earlier contents: the status file gets "1",
        ' and the temp file gets the order sheet, PO number, buyer code, unit code, date and
        ' txtdd.
        If list.Items.Count = 1 Then
            FileClose(1)
            FileOpen(1, statusString, OpenMode.Output)
            Write(1, "1")
            FileClose(1)

            FileOpen(1, tempSttring, OpenMode.Output)
            Write(1, txtordersheet.Text, txtpono.Text, txtbuyercode.Text, os, txtdate.Text, txtdd.Text)
            FileClose(1)
        End If
        ' Closing file number 1 first lets the FileOpen below succeed even if that number is still
        ' open.
        FileClose(1)

        FileOpen(1, tempSttring, OpenMode.Append)

        EOF(1)
        ' Write emits comma-separated fields with strings in quotes. The list columns go out in
        ' the order 0 to 5, then 8, 7 and 6, and the index is then advanced so the next call
        ' appends the following row.
        Write(1, list.Items(i).Text, list.Items(i).SubItems(1).Text, list.Items(i).SubItems(2).Text, list.Items(i).SubItems(3).Text, _
                                    list.Items(i).SubItems(4).Text, list.Items(i).SubItems(5).Text, list.Items(i).SubItems(8).Text, list.Items(i).SubItems(7).Text, list.Items(i).SubItems(6).Text)

        i = i + 1
        FileClose(1)

    End Function
End Class
