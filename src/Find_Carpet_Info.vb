' Searches MySQL tables for the carpet number typed into txtcrpno, adds a row for each carpet
' found to the list view, and can copy that list into an Excel workbook. RadioButton2 picks the
' path. loadstokdata starts from rawstock, then tempstock, then finishedstock. loaddata starts
' from issueorder rows matched on start or end bale, and falls back to purchase and then
' finishedstock. Both then append stock, packing and finishing-stage columns, so a row built along
' the found branches ends with sixteen cells, the count Print copies per sheet row. The outer
' query runs on con, which is not opened in this code and must already be open. Nested lookups use
' con1 or con5 because an open reader keeps its connection busy, and each block opens and closes
' con1 itself, so con1 must be closed whenever a search starts.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Public Class Find_Carpet_Info

    ''' <summary>
    ''' Copies every list view row into a new Excel instance built from the Searchcarpet.xls
    ''' template, shows it, and saves a timestamped copy. Nothing before the SaveAs is inside a Try,
    ''' so a missing template or sheet raises out of Print to the button handler.
    ''' </summary>
    Public Function Print() As Boolean
        ' A new Excel process is started on each call. It stays hidden until the workbook is
        ' filled, so the user does not watch the cells being written.
        Dim ExcelApp As Excel.Application = New Excel.ApplicationClass
        Dim Mybook As Excel.Workbook = ExcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Searchcarpet.xls")
        Dim Mysheet As Excel.Worksheet = Mybook.Worksheets("sheet1")

        ' Only A1 and A2 are written above the data. List rows start at sheet row 6, so rows 3 to
        ' 5 keep whatever the workbook already holds.
        Mysheet.Cells(1, 1) = CompanyNam
        Mysheet.Cells(2, 1) = CompanyAddress1

        Dim i As Integer = 0
        ' List row i goes to sheet row i + 6, so row 0 lands on row 6 and the tenth row (i = 9)
        ' lands on row 15. Sheet column c takes SubItems(c - 1), with column 1 holding the item's
        ' own Text.
        For i = 0 To list.Items.Count - 1
            ' A leading apostrophe makes Excel store the entry as text. A carpet number such as
            ' "0123" stays "0123" instead of becoming the number 123, and codes with slashes or
            ' dashes are not turned into dates.
            Mysheet.Cells(i + 6, 1) = "'" & list.Items(i).Text
            Mysheet.Cells(i + 6, 2) = "'" & list.Items(i).SubItems(1).Text
            Mysheet.Cells(i + 6, 3) = "'" & list.Items(i).SubItems(2).Text
            Mysheet.Cells(i + 6, 4) = "'" & list.Items(i).SubItems(3).Text
            ' Columns 5 to 14 are written without the apostrophe, so Excel may parse
            ' numeric-looking texts as numbers. "---" placeholders stay text.
            Mysheet.Cells(i + 6, 5) = list.Items(i).SubItems(4).Text
            Mysheet.Cells(i + 6, 6) = list.Items(i).SubItems(5).Text
            Mysheet.Cells(i + 6, 7) = list.Items(i).SubItems(6).Text
            Mysheet.Cells(i + 6, 8) = list.Items(i).SubItems(7).Text
            Mysheet.Cells(i + 6, 9) = list.Items(i).SubItems(8).Text
            Mysheet.Cells(i + 6, 10) = list.Items(i).SubItems(9).Text
            Mysheet.Cells(i + 6, 11) = list.Items(i).SubItems(10).Text
            Mysheet.Cells(i + 6, 12) = list.Items(i).SubItems(11).Text
            Mysheet.Cells(i + 6, 13) = list.Items(i).SubItems(12).Text
            Mysheet.Cells(i + 6, 14) = list.Items(i).SubItems(13).Text
            ' Cells 15 and 16 hold the finishing-stage value and its label, SubItems(14) and (15).
            ' A row that never got that pair raises ArgumentOutOfRangeException here. The empty
            ' Catch leaves both cells blank and moves on to the next row.
            Try
                Mysheet.Cells(i + 6, 15) = list.Items(i).SubItems(14).Text
            Catch ex As Exception

            End Try
            Try
                Mysheet.Cells(i + 6, 16) = list.Items(i).SubItems(15).Text
            Catch ex As Exception

            End Try
        Next
        ' The workbook is shown before it is saved, so the user sees the sheet even if the SaveAs
        ' below fails.
        ExcelApp.Application.Visible = True


        ' SaveAs writes the filled sheet under a new name and points the open workbook at that
        ' file. The template on disk keeps its empty data rows for the next print.
        Try
            ' The timestamp uses unpadded parts and the 24-hour clock, so 14:07:09 ends the name
            ' in "_14_7_9". The XL_report folder must exist under the startup path for the save to
            ' succeed.
            Mybook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Findcarp.no" & Format(Date.Now, "d_M_yyyy_H_m_s"), _
            AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)

            ' The three release calls share the Try with SaveAs, so they run only when the save
            ' returns without an exception. Neither Close nor Quit is called, so the visible
            ' workbook stays open for the user.
            releaseObject(ExcelApp)
            releaseObject(Mybook)
            releaseObject(Mysheet)

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Drops this process's reference to one Excel COM object and forces a garbage collection.
    ''' Print calls it three times per export, once each for application, workbook and sheet.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' ReleaseComObject lowers the runtime wrapper's reference count. After it the wrapper
            ' can no longer be used from .NET, so this must follow every use of the object.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            ' obj is passed ByVal, so setting it to Nothing clears only this parameter. The
            ' caller's variable keeps its own reference.
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Finally runs whether or not the release throws, so each of the three calls triggers
            ' a full collection.
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the search form without clearing or exporting the list.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the current list contents. An empty list still produces a workbook holding only the
    ''' two header cells.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Print()
    End Sub

    ''' <summary>
    ''' RadioButton2 checked sends the search to loadstokdata. Any other state goes to loaddata, so
    ''' from this handler loaddata always runs with RadioButton2 unchecked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton2.Checked = True Then
            loadstokdata()
        Else
            loaddata()
        End If


    End Sub  '-----search button click


    ''' <summary>
    ''' Returns True only when the typed number already appears in column 1 of some row and the user
    ''' answers No. Answering Yes for each such row, or finding no match, returns False.
    ''' loadstokdata treats True as a request to add nothing.
    ''' </summary>
    Public Function chkcno()
        For i As Integer = 0 To list.Items.Count - 1
            ' Column 1 is where loadstokdata writes the typed carpet number, so its earlier rows
            ' are recognized. loaddata rows hold "end/start" or a purchase column there, so they
            ' usually do not match.
            If txtcrpno.Text = list.Items(i).SubItems(1).Text Then
                ' A Yes answer only continues the loop. If several rows hold the same number, the
                ' question is asked once per row, and a single No stops the search.
                If MsgBox("This Carpet No already Added Do You want to contiue Add ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Adds one row built from stock tables for the typed number. The row gets base columns from
    ''' rawstock (with the issue order it points to), or else tempstock, or else finishedstock. It
    ''' then gets tempstock and finishedstock status, packing data, and the first finishing stage
    ''' (finishing1 to finishing7) holding the bale in stock. Nothing is added when the text is
    ''' empty, when chkcno vetoes, or when none of the three base tables match.
    ''' </summary>
    Public Function loadstokdata()

        If txtcrpno.Text = "" Then
            MsgBox("Enter Carpet No")
        ElseIf chkcno() = True Then
        Else
            Dim cmd As New MySqlCommand
            Dim cmd2 As New MySqlCommand
            Dim cmd1 As New MySqlCommand
            Dim fno As String = ""
            Dim tno As String = ""
            Dim flag As Boolean = False
            Dim stockflag As Boolean = False


            Dim dat, query2, slipno As String
            Dim ino As String
            Dim dr As MySqlDataReader = Nothing
            Dim dr4 As MySqlDataReader
            Dim i As Integer = 0

            ' i is the index the new row will take, because Items.Add appends at position Count.
            ' Every later SubItems.Add targets list.Items(i).
            i = list.Items.Count
            If i < 0 Then
                i = 0
            End If
            Try

                ' This first query runs on con without opening it. If con is closed, ExecuteReader
                ' throws, the Catch at the end of this block only closes dr, and no row is added.
                query2 = "select * from  rawstock where baleno=@baleno"
                cmd = New MySqlCommand(query2, con)
                cmd.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr = cmd.ExecuteReader
                ' Only the first matching row is used. Exit While leaves dr positioned on it, so
                ' the GetString calls below read that same row.
                While dr.Read
                    flag = True
                    stockflag = True
                    ' Column 0 and column 12 of the rawstock row key the issueorder lookup below,
                    ' as its osno and tno.
                    fno = dr.GetValue(0)
                    tno = dr.GetValue(12)
                    Exit While
                End While
                If stockflag = True Then
                    ' Row layout: Text is rawstock column 0, then the typed number, then columns
                    ' 2, 3, 5 and 4 as subitems 2 to 5. Subitems 6 to 8 are the issue order's id,
                    ' date and slip, and subitem 9 is column 11.
                    list.Items.Add(dr.GetString(0))
                    list.Items(i).SubItems.Add(txtcrpno.Text)
                    list.Items(i).SubItems.Add(dr.GetString(2))
                    list.Items(i).SubItems.Add(dr.GetString(3))
                    list.Items(i).SubItems.Add(dr.GetString(5))
                    list.Items(i).SubItems.Add(dr.GetString(4))
                    ' dr still holds con busy with the rawstock row, so the issueorder query needs
                    ' its own connection, con5. It is opened and closed within this block.
                    con5.Open()
                    Dim query3 As String
                    query3 = "select id,dat,slipno from  issueorder where osno=@osno and tno =@tno"
                    cmd2 = New MySqlCommand(query3, con5)
                    cmd2.Parameters.AddWithValue("@osno", fno)
                    cmd2.Parameters.AddWithValue("@tno", tno)
                    Dim dr1 As MySqlDataReader = cmd2.ExecuteReader
                    Try
                        ' The first issueorder row fills ino, dat and slipno. With no match they
                        ' keep their initial values and the three cells are added from those.
                        While dr1.Read
                            ino = dr1.GetValue(0)
                            dat = dr1.GetValue(1)
                            slipno = dr1.GetValue(2)
                            Exit While
                        End While
                        ' The reader and con5 are closed on both the normal and the exception
                        ' path, so con5 is closed again before the next search.
                        dr1.Close()
                        con5.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con5.Close()
                    End Try
                    list.Items(i).SubItems.Add(ino)
                    list.Items(i).SubItems.Add(dat)
                    list.Items(i).SubItems.Add(slipno)

                    ' Column 11 is read only after the issueorder lookup because dr stays on the
                    ' rawstock row the whole time. Closing dr here frees con for the fallback
                    ' queries on later searches.
                    list.Items(i).SubItems.Add(dr.GetString(11))
                    stockflag = False
                    dr.Close()
                Else
                    dr.Close()
                    stockflag = False

                    ' tempstock is tried only when rawstock had no row, and only for entries
                    ' flagged instock = 1.
                    query2 = "select * from  tempstock where baleno=@baleno and instock = 1 "
                    cmd = New MySqlCommand(query2, con)
                    cmd.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                    dr = cmd.ExecuteReader
                    While dr.Read
                        stockflag = True
                        Exit While
                    End While
                    If stockflag = True Then

                        ' Same column layout as the rawstock branch. No issueorder lookup runs on
                        ' this path, so subitems 6 to 8 take whatever ino, dat and slipno hold,
                        ' which were not assigned here.
                        list.Items.Add(dr.GetString(0))
                        list.Items(i).SubItems.Add(txtcrpno.Text)
                        list.Items(i).SubItems.Add(dr.GetString(2))
                        list.Items(i).SubItems.Add(dr.GetString(3))
                        list.Items(i).SubItems.Add(dr.GetString(5))
                        list.Items(i).SubItems.Add(dr.GetString(4))
                        list.Items(i).SubItems.Add(ino)
                        list.Items(i).SubItems.Add(dat)
                        list.Items(i).SubItems.Add(slipno)
                        list.Items(i).SubItems.Add(dr.GetString(11))
                        stockflag = False
                        dr.Close()

                    Else
                        dr.Close()
                        stockflag = False

                        ' Last base table tried. The same instock = 1 filter and column layout
                        ' apply.
                        query2 = "select * from  finishedstock where baleno=@baleno and instock = 1 "

                        cmd = New MySqlCommand(query2, con)
                        cmd.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                        dr = cmd.ExecuteReader
                        While dr.Read
                            stockflag = True
                            Exit While
                        End While
                        If stockflag = True Then
                            list.Items.Add(dr.GetString(0))
                            list.Items(i).SubItems.Add(txtcrpno.Text)
                            list.Items(i).SubItems.Add(dr.GetString(2))
                            list.Items(i).SubItems.Add(dr.GetString(3))
                            list.Items(i).SubItems.Add(dr.GetString(5))
                            list.Items(i).SubItems.Add(dr.GetString(4))
                            list.Items(i).SubItems.Add(ino)
                            list.Items(i).SubItems.Add(dat)
                            list.Items(i).SubItems.Add(slipno)
                            list.Items(i).SubItems.Add(dr.GetString(11))
                            stockflag = False
                            dr.Close()

                        Else
                            dr.Close()
                            ' No row has been added yet when this message appears. Leaving the
                            ' function keeps the list unchanged and skips every status lookup
                            ' below.
                            MsgBox("Data Not Found")
                            Exit Function
                        End If

                    End If
                End If


            Catch ex As Exception
                ' dr can still be Nothing here if the first ExecuteReader threw, hence the check
                ' before closing.
                If dr IsNot Nothing Then dr.Close()
            End Try
            ' Subitem 10 shows tempstock column 11 for an in-stock entry, or "---". The status
            ' lookups below each add their cells unconditionally, so the column positions stay
            ' fixed whether or not a table matches.
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  tempstock where baleno=@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(11))
                Else
                    list.Items(i).SubItems.Add("---")

                End If
                dr4.Close()
                con1.Close()
            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try
            ' Subitem 11 shows finishedstock column 11 for an in-stock entry, or "---".
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishedstock where baleno=@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(11))
                Else
                    list.Items(i).SubItems.Add("---")
                End If
                dr4.Close()
                con1.Close()
            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try

            ' packingdetail is keyed by CarpetNo rather than baleno. Its columns 0 and 14 become
            ' subitems 12 and 13, or two "---" cells.
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  packingdetail where CarpetNo=@carpetno"
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@carpetno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(0))
                    list.Items(i).SubItems.Add(dr4.GetString(14))
                Else
                    list.Items(i).SubItems.Add("---")
                    list.Items(i).SubItems.Add("---")
                End If
                dr4.Close()
                con1.Close()

            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try

            ' The seven finishing tables are tried in the order 1 to 7. The first table holding
            ' the bale with instock = 1 adds its column 1 and a fixed stage label as subitems 14
            ' and 15, then returns, so later tables are never queried. A bale present in two stage
            ' tables shows the earlier one.
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing1 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Binding")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr4.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr4.Close()
                con1.Close()

            End Try
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing2 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Finishing")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr4.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing3 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Steching")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr4.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing4 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Khatti")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr4.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing5 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Color Cut")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr4.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr4.Close()
                con1.Close()

            End Try
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing6 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Thokai")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr4.Close()
                    con1.Close()
                End If
            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                Dim query1 As String
                query1 = "select * from  finishing7 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                dr4 = cmd1.ExecuteReader
                While dr4.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr4.GetString(1))
                    list.Items(i).SubItems.Add("Repair")
                    dr4.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    ' Only the last stage table adds the two "---" cells on a miss, so a bale
                    ' found in no stage still ends with sixteen cells, matching the columns Print
                    ' reads.
                    list.Items(i).SubItems.Add("---")
                    list.Items(i).SubItems.Add("---")
                    dr4.Close()
                    con1.Close()

                End If

            Catch ex As Exception
                dr4.Close()
                con1.Close()
            End Try
            i = i + 1
            If dr IsNot Nothing Then dr.Close()
        End If

    End Function

    ''' <summary>
    ''' Adds rows for issue orders whose start bale (RadioButton1) or end bale (RadioButton2) equals
    ''' the typed number. Each match becomes a row with sheetdetails, issue and received data. If
    ''' the match lacks a sheetdetails row, or no order matches, a purchase row and then a
    ''' finishedstock row are tried instead. Stock, packing and stage columns are then appended
    ''' once, to the row at index i.
    ''' </summary>
    Public Function loaddata() As Boolean
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand

        Dim carpetfound, stockflag As Boolean
        Dim query1 As String
        Dim startbale, endbale, bale As String
        Dim dr As MySqlDataReader = Nothing
        Dim dr2 As MySqlDataReader
        Dim i As Integer = 0
        If txtcrpno.Text = "" Then
            MsgBox("Enter Carpet No")

        Else   '------ 1 -----
            ' Items.Add appends at position Count, so i starts as the index of the next row.
            ' Inside the match loop it is reset per match.
            i = list.Items.Count
            If i < 0 Then
                i = 0
            End If
            startbale = ""
            endbale = ""

            Dim query As String
            carpetfound = False
            Try
                ' With neither RadioButton1 nor RadioButton2 checked, query is never assigned. The
                ' command is then built with no text and the Catch below only closes dr.
                If RadioButton1.Checked = True Then
                    query = "select * from  issueorder where startbale=@carpetno"
                Else
                    If RadioButton2.Checked = True Then
                        query = "select * from  issueorder where endbale=@carpetno"
                    End If
                End If
                ' con is used without opening it, as in loadstokdata, so it must already be open
                ' for any issueorder match to be found.
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@carpetno", txtcrpno.Text)
                dr = cmd.ExecuteReader
                ' There is no Exit While here, unlike the other lookups. Every issueorder row with
                ' the number produces its own list row.
                While dr.Read
                    ' Each match writes into the row it adds, so i moves to the new row's index.
                    i = list.Items.Count
                    carpetfound = True
                    ' Columns 7 and 8 of the issue order hold its start and end bale. They feed
                    ' the carpet-number cell and the bale string for the received and stock
                    ' lookups.
                    startbale = dr.GetString(7)
                    endbale = dr.GetString(8)
                    stockflag = False
                    Try
                        con1.Open()
                        ' sheetdetails is matched on issueorder columns 1 and 4. Its first row
                        ' supplies the row Text (column 0) and subitems 2 to 5 (columns 14, 2, 4
                        ' and 1).
                        query1 = "select * from  sheetdetails where osno=@osno and tno=@tno"
                        cmd1 = New MySqlCommand(query1, con1)
                        cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                        dr2 = cmd1.ExecuteReader
                        While dr2.Read
                            stockflag = True
                            Exit While
                        End While
                        If stockflag = True Then
                            list.Items.Add(dr2.GetString(0))
                            If RadioButton1.Checked = True Then
                                ' Both radio branches write the same "end/start" text. An order
                                ' with start bale 101 and end bale 120 shows "120/101".
                                list.Items(i).SubItems.Add(endbale & "/" & startbale)

                            ElseIf RadioButton2.Checked = True Then
                                list.Items(i).SubItems.Add(endbale & "/" & startbale)
                            End If
                            list.Items(i).SubItems.Add(dr2.GetString(14))
                            list.Items(i).SubItems.Add(dr2.GetString(2))
                            list.Items(i).SubItems.Add(dr2.GetString(4))
                            list.Items(i).SubItems.Add(dr2.GetString(1))
                            stockflag = False
                        Else
                            ' A missing sheetdetails row clears carpetfound, so the purchase and
                            ' finished stock fallbacks below also run for this number.
                            carpetfound = False
                        End If
                        dr2.Close()
                        con1.Close()

                    Catch ex As Exception
                        dr2.Close()
                        con1.Close()
                    End Try
                    ' The same issueorder query is run again on con1, since con is still busy
                    ' with dr, only to choose between values and "---". Columns 0, 2 and 5 of the
                    ' current match give the weaver, issue date and slip columns.
                    Try
                        con1.Open()
                        If RadioButton1.Checked = True Then
                            query1 = "select * from  issueorder where startbale=@carpetno"
                        Else
                            If RadioButton2.Checked = True Then
                                query1 = "select * from  issueorder where endbale=@carpetno"
                            End If
                        End If
                        cmd1 = New MySqlCommand(query1, con1)
                        cmd1.Parameters.AddWithValue("@carpetno", txtcrpno.Text)
                        dr2 = cmd1.ExecuteReader
                        While dr2.Read
                            stockflag = True
                            Exit While
                        End While
                        If stockflag = True Then
                            list.Items(i).SubItems.Add(dr.GetString(0))
                            list.Items(i).SubItems.Add(dr.GetString(2))

                            list.Items(i).SubItems.Add(dr.GetString(5))
                            stockflag = False
                        Else
                            list.Items(i).SubItems.Add("---")
                            list.Items(i).SubItems.Add("---")
                            list.Items(i).SubItems.Add("---")
                            list.Items(i).SubItems.Add("---")
                            list.Items(i).SubItems.Add("---")

                        End If
                        dr2.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr2.Close()
                        con1.Close()
                    End Try
                    stockflag = False
                    ' A received entry is looked up only when the order has both bales. Subitem 9
                    ' gets recieved column 12, or "---".
                    If startbale <> "" And endbale <> "" Then
                        Try
                            con1.Open()
                            If CheckBox1.Checked = True Then
                                ' With start bale 101 and end bale 120, CheckBox1 checked searches
                                ' "101-120" and unchecked searches "120". The same rule builds
                                ' bale for every lookup after the loop.
                                bale = startbale & "-" & endbale
                            Else
                                bale = endbale
                            End If
                            query1 = "select * from  recieved where baleno=@baleno"
                            cmd1 = New MySqlCommand(query1, con1)
                            cmd1.Parameters.AddWithValue("@baleno", bale)
                            dr2 = cmd1.ExecuteReader
                            While dr2.Read
                                stockflag = True
                                Exit While
                            End While
                            If stockflag = True Then
                                list.Items(i).SubItems.Add(dr2.GetString(12))
                            Else
                                list.Items(i).SubItems.Add("---")
                            End If
                            dr2.Close()
                            con1.Close()
                        Catch ex As Exception
                            dr2.Close()
                            con1.Close()
                        End Try
                    Else
                        list.Items(i).SubItems.Add("---")
                    End If
                End While

                ' After the loop, i, startbale and endbale all come from the last match. The
                ' lookups that follow fill only that last row, and carpetfound reflects only that
                ' match because each match first sets it to True.
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try
            ' purchase is tried when no issue order produced a sheetdetails row. Start and end
            ' bale are cleared first so the later bale string comes from the typed number alone.
            If carpetfound = False Then
                stockflag = False
                startbale = ""
                endbale = ""
                Try
                    con1.Open()
                    query1 = "select * from  purchase where baleno=@baleno"
                    cmd1 = New MySqlCommand(query1, con1)
                    cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                    dr2 = cmd1.ExecuteReader
                    While dr2.Read
                        stockflag = True
                        Exit While
                    End While
                    If stockflag = True Then
                        ' Purchase layout: Text is column 0. Subitems 1 to 6 are columns 3, 5, 6,
                        ' 8, 7 and 4, subitems 7 and 8 are "-", and subitem 9 is column 1, so
                        ' later cells land in the same positions as on the issue-order path.
                        list.Items.Add(dr2.GetString(0))
                        list.Items(i).SubItems.Add(dr2.GetString(3))
                        list.Items(i).SubItems.Add(dr2.GetString(5))
                        list.Items(i).SubItems.Add(dr2.GetString(6))
                        list.Items(i).SubItems.Add(dr2.GetString(8))
                        list.Items(i).SubItems.Add(dr2.GetString(7))
                        list.Items(i).SubItems.Add(dr2.GetString(4))
                        list.Items(i).SubItems.Add("-")
                        list.Items(i).SubItems.Add("-")
                        list.Items(i).SubItems.Add(dr2.GetString(1))
                        stockflag = False
                        ' endbale takes the typed number so the later lookups search for it. With
                        ' CheckBox1 checked and startbale empty, a typed "A12" is searched as
                        ' "-A12".
                        endbale = txtcrpno.Text
                        carpetfound = True
                    End If
                    dr2.Close()
                    con1.Close()


                Catch ex As Exception
                Finally
                    dr2.Close()
                    con1.Close()
                End Try


            End If
            ' finishedstock is the last fallback. Unlike the status lookup further down, it has no
            ' instock filter, so entries no longer in stock are also found.
            If carpetfound = False Then
                stockflag = False

                startbale = ""
                endbale = ""
                Try
                    con1.Open()
                    query1 = "select * from  finishedstock where baleno=@baleno"
                    cmd1 = New MySqlCommand(query1, con1)
                    cmd1.Parameters.AddWithValue("@baleno", txtcrpno.Text)
                    dr2 = cmd1.ExecuteReader
                    While dr2.Read
                        stockflag = True
                        Exit While
                    End While
                    If stockflag = True Then
                        list.Items.Add(dr2.GetString(0))
                        list.Items(i).SubItems.Add(dr2.GetString(1))
                        list.Items(i).SubItems.Add(dr2.GetString(2))
                        list.Items(i).SubItems.Add(dr2.GetString(3))
                        list.Items(i).SubItems.Add(dr2.GetString(5))
                        list.Items(i).SubItems.Add(dr2.GetString(4))
                        ' Subitem 6 carries the fixed text "Pur./ STK." in place of an issue order
                        ' id, marking rows not found through issueorder.
                        list.Items(i).SubItems.Add("Pur./ STK.")
                        list.Items(i).SubItems.Add("-")
                        list.Items(i).SubItems.Add("-")
                        list.Items(i).SubItems.Add(dr2.GetString(11))
                        stockflag = False
                        endbale = txtcrpno.Text
                        carpetfound = True
                    End If
                    dr2.Close()
                    con1.Close()


                Catch ex As Exception
                    dr2.Close()
                    con1.Close()
                End Try
            End If
            ' From here every lookup writes to row i, whichever path created it. If no path added
            ' a row, list.Items(i) throws inside each Try and the Catch only closes the reader and
            ' con1.
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  tempstock where baleno=@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(11))
                Else
                    list.Items(i).SubItems.Add("---")
                End If
                dr2.Close()
                con1.Close()
            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                ' This status check requires instock = 1, so a finishedstock entry found by the
                ' fallback above but no longer in stock shows "---" in subitem 11.
                query1 = "select * from  finishedstock where baleno=@baleno and instock = 1 "

                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(11))
                Else
                    list.Items(i).SubItems.Add("---")
                End If
                dr2.Close()
                con1.Close()
            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                ' packingdetail is matched on CarpetNo with the same bale string. Its columns 0
                ' and 14 become subitems 12 and 13, or two "---" cells.
                query1 = "select * from  packingdetail where CarpetNo=@carpetno"
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@carpetno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(0))
                    list.Items(i).SubItems.Add(dr2.GetString(14))
                Else
                    list.Items(i).SubItems.Add("---")
                    list.Items(i).SubItems.Add("---")
                End If
                dr2.Close()
                con1.Close()

            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try

            ' The stage tables are tried here in the order 5, 3, 1, 6, 4, 7, 2, unlike
            ' loadstokdata's 1 to 7. A bale present in several stage tables can therefore show a
            ' different stage in the two searches. The first hit adds its column 1 and label, then
            ' returns.
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing5 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Color Cut")
                    dr2.Close()
                    con1.Close()
                    ' Returning on a stage hit skips the not-found message at the end. That
                    ' message is only reached when no stage table matched.
                    dr.Close()
                    Exit Function
                Else
                    dr2.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr2.Close()
                con1.Close()

            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing3 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Steching")
                    dr2.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr2.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing1 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Binding")
                    dr2.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr2.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr2.Close()
                con1.Close()

            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing6 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Thokai")
                    dr2.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr2.Close()
                    con1.Close()

                End If

            Catch ex As Exception
                dr2.Close()
                con1.Close()

            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing4 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Khatti")
                    dr2.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr2.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try
            Try
                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing7 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Repair")
                    dr2.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    dr2.Close()
                    con1.Close()
                End If

            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try
            Try

                stockflag = False
                con1.Open()
                If CheckBox1.Checked = True Then
                    bale = startbale & "-" & endbale
                Else
                    bale = endbale
                End If
                query1 = "select * from  finishing2 where baleno =@baleno and instock = 1 "
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", bale)
                dr2 = cmd1.ExecuteReader
                While dr2.Read
                    stockflag = True
                    Exit While
                End While
                If stockflag = True Then
                    list.Items(i).SubItems.Add(dr2.GetString(1))
                    list.Items(i).SubItems.Add("Finishing")
                    dr2.Close()
                    con1.Close()
                    dr.Close()
                    Exit Function
                Else
                    ' Only the last stage table in this order adds the "---" pair, so a bale found
                    ' in no stage still gets its final two cells.
                    list.Items(i).SubItems.Add("---")
                    list.Items(i).SubItems.Add("---")
                    dr2.Close()
                    con1.Close()
                End If
            Catch ex As Exception
                dr2.Close()
                con1.Close()
            End Try
            i = i + 1
            ' carpetfound is still False only when no issueorder with sheetdetails, no purchase and no
            ' finishedstock row matched. The message appears after all later lookups have already
            ' run.
            If carpetfound = False Then
                MsgBox("Carpet No Not Found.")
            End If
        End If      '------ 1 -----
    End Function '-----loaddata fun end


    Private Sub list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter in the carpet-number box runs the same search choice as Button1, so a number can be
    ''' typed and searched without using the mouse.
    ''' </summary>
    Private Sub txtcrpno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcrpno.KeyDown
        If e.KeyCode = Keys.Enter Then
            If RadioButton2.Checked = True Then
                loadstokdata()
            Else
                loaddata()
            End If
        End If
    End Sub


    Private Sub txtcrpno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcrpno.TextChanged

    End Sub
End Class
