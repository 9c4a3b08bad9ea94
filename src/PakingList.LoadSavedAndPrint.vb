' Loads a saved packing list from the MySQL tables packinginfo, packinggeneral and packingdetail
' into the form, and exports the loaded rows to an Excel workbook built from a template. Selecting
' an entry in LoadPacking sets the shared field packingno, which every later query uses as its
' parameter. dowork, started through BackgroundWorker1, fills the header fields and the
' PackingList ListView rows; qlty_dsgn_siz builds the same kind of rows grouped by quality,
' design, color, size and shape. Button5 gates the print panel, and SendToExcel copies the
' ListView's sub-items into fixed worksheet cells, computing each area through calculateArea and
' cAREA.
Imports Microsoft.Office.Interop

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub LoadPacking_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPacking.SelectedIndexChanged

        ' With several rows selected, the last selected index wins; with none selected, packingno
        ' keeps its previous value.
        For Each Item As Integer In LoadPacking.SelectedIndices
            packingno = LoadPacking.Items(Item).Text
        Next
        Pkdat.Visible = True
        Orddat.Visible = True
        Dim str As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim datrd As MySql.Data.MySqlClient.MySqlDataReader
        Dim bcod As String
        Dim odrdat As String
        Dim pakdat As String
        ' Every query in this handler shares the connection con, so each reader must be closed
        ' before the next ExecuteReader; both the Try and the Catch close it for that reason.
        str = "select  distinct(BuyerCode) from packinginfo where packinglistno =@packingno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader
        Try
            While datrd.Read()
            End While
            byrcod.Text = datrd.GetValue(0)
            datrd.Close()
        Catch ex As Exception
            datrd.Close()
        End Try
        ' The buyer combo box mirrors whatever ended up in byrcod, including a value left over
        ' from an earlier selection when nothing new was read.
        cmbBuyerCode.Text = byrcod.Text


        ' Columns are read by position from select *, so indexes 3, 4, 6 and 7 depend on the
        ' packinggeneral column order; adding or reordering columns shifts what lands in these
        ' controls.
        str = "select * from packinggeneral where packinglistno =@packingno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader
        Try
            While datrd.Read()
            End While
            Pkdat.Text = datrd.GetValue(3)
            Orddat.Text = datrd.GetValue(4)
            cmbFOB.Text = datrd.GetValue(6)
            cmbEURO.Text = datrd.GetValue(7)
            datrd.Close()
        Catch ex As Exception
            datrd.Close()
        End Try
    End Sub
    
    ''' <summary>
    ''' The worker thread only hands the call back, so every query in dowork runs on the UI thread
    ''' and the form is busy until it returns.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' dowork fills the form's controls, so it runs on the form's own thread.
        Me.Invoke(New MethodInvoker(AddressOf dowork))
    End Sub
    ''' <summary>
    ''' Builds PackingList rows in quality, design, color, size and shape order, using nested
    ''' readers on separate connections because a MySQL connection holds one open reader at a time.
    ''' The outer queries keep con, while the inner levels use con1, con3 and con2.
    ''' </summary>
    Public Function qlty_dsgn_siz()
        Dim qty As String
        Dim msd As String
        Dim exl As String
        Dim ofob, oeuro As String
        Dim sid As String
        Dim str, str1 As String
        Dim cmd, cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim datrd, datrd1, datrd2, datrd3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim tpackingdate, torderdate As String
        ' Only the first packinggeneral row is used; LengthType (index 3) is kept in exl and later
        ' becomes sub-item 14 of every row, which SendToExcel reads as the unit code.
        str = "select OrderSheetNo,OrderDate,PackingDate,LengthType,InvoiceNo from PackingGeneral where PackingListNo=@packingno"
        PackingList.Items.Clear()
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader

        Try
            ' If no row exists, the header controls keep their old text and exl stays Nothing.
            If datrd.HasRows Then
                datrd.Read()
                cmbOrderSheetNo.Items.Clear()
                cmbOrderSheetNo.Text = datrd.GetString(0)
                exl = datrd.GetString(3)
                txtpakno.Text = packingno
                txtInvoiceNo.Text = datrd.GetString(4)

            End If
            datrd.Close()
        Catch ex As Exception
            datrd.Close()
        End Try

        ' The marks number comes from the first packinginfo row for this packing list.
        str = "select MarksNo from PackingInfo where PackingListNo=@packingno"
        PackingList.Items.Clear()
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader

        Try
            If datrd.HasRows Then
                datrd.Read()
                txtMarksNo.Text = datrd.GetString(0)
            End If
            datrd.Close()
        Catch ex As Exception
            datrd.Close()
        End Try

        cmd = New MySql.Data.MySqlClient.MySqlCommand
        Dim qt As New List(Of String)
        Dim dgn1 As New List(Of String) 'stringcollection to get desing from the table.
        Dim dgn As New List(Of String)
        Dim sr As Integer
        ' First, collect the distinct qualities in sorted order; the reader on con is closed
        ' before the per-quality queries reuse it.
        str = "select distinct(Quality) from PackingDetail where PackingListNo=@packingno order by Quality"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader
        While datrd.Read
            qt.Add(datrd.GetString(0))
        End While
        datrd.Close()
        ' Builds two parallel lists indexed together: dgn holds designs and dgn1 the quality each
        ' came from. Qualities A and B, with designs D1 and D2 under A and D3 under B, give dgn =
        ' D1, D2, D3 and dgn1 = A, A, B.
        For sr = 0 To qt.Count - 1
            str = "select distinct(Design) from PackingDetail where PackingListNo=@packingno and Quality=@quality order by Design"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@packingno", packingno)
            cmd.Parameters.AddWithValue("@quality", qt(sr))
            datrd = cmd.ExecuteReader
            While datrd.Read
                dgn.Add(datrd.GetString(0))
                dgn1.Add(qt(sr))
            End While
            datrd.Close()
        Next
        qt.Clear()
        PackingList.Items.Clear()
        Dim srl As String
        Dim strclr, strclr1 As String
        Dim colnam As String
        ' Each index pairs a quality with a design; a color query runs for every pair.
        For tempsr = 0 To dgn1.Count - 1
            strclr = "select distinct(Color) from PackingDetail where PackingListNo=@packingno and Quality=@quality and Design=@design order by Color"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strclr)
            cmd.Connection = con
            cmd.Parameters.AddWithValue("@packingno", packingno)
            cmd.Parameters.AddWithValue("@quality", dgn1.Item(tempsr))
            cmd.Parameters.AddWithValue("@design", dgn.Item(tempsr))
            datrd2 = cmd.ExecuteReader
            Try
                If datrd2.HasRows Then
                    While datrd2.Read
                        ' con1 is opened once per color row and closed in the Finally below, so
                        ' the next color can open it again; an exception that skips that Finally
                        ' would leave it open and make the next Open fail.
                        con1.Open()
                        str1 = "select distinct(Size) from PackingDetail where PackingListNo=@packingno and Quality=@quality and Design=@design and Color=@color order by Size"
                        cmd = New MySql.Data.MySqlClient.MySqlCommand(str1, con1)
                        cmd.Parameters.AddWithValue("@packingno", packingno)
                        cmd.Parameters.AddWithValue("@quality", dgn1.Item(tempsr))
                        cmd.Parameters.AddWithValue("@design", dgn.Item(tempsr))
                        cmd.Parameters.AddWithValue("@color", datrd2.GetString(0))
                        datrd1 = cmd.ExecuteReader
                        Try
                            While datrd1.Read
                                ' con3 follows the same open-per-row, close-in-Finally pattern,
                                ' one level deeper for the shapes of each size.
                                con3.Open()
                                strclr1 = "select distinct(shape) from PackingDetail where Size=@size and PackingListNo=@packingno and Quality=@quality and Design=@design and Color=@color "
                                cmd = New MySql.Data.MySqlClient.MySqlCommand(strclr1, con3)
                                cmd.Parameters.AddWithValue("@size", datrd1.GetString(0))
                                cmd.Parameters.AddWithValue("@packingno", packingno)
                                cmd.Parameters.AddWithValue("@quality", dgn1.Item(tempsr))
                                cmd.Parameters.AddWithValue("@design", dgn.Item(tempsr))
                                cmd.Parameters.AddWithValue("@color", datrd2.GetString(0))
                                datrd3 = cmd.ExecuteReader
                                Try
                                    While datrd3.Read
                                        ' con2 carries the innermost detail query; it is closed in
                                        ' the Finally after each shape so the next shape can
                                        ' reopen it.
                                        con2.Open()
                                        Dim a As Integer
                                        str1 = "select * from PackingDetail where shape=@shape and Size=@size and PackingListNo=@packingno and Quality=@quality and Design=@design and Color=@color "
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(str1, con2)
                                        cmd.Parameters.AddWithValue("@shape", datrd3.GetString(0))
                                        cmd.Parameters.AddWithValue("@size", datrd1.GetString(0))
                                        cmd.Parameters.AddWithValue("@packingno", packingno)
                                        cmd.Parameters.AddWithValue("@quality", dgn1.Item(tempsr))
                                        cmd.Parameters.AddWithValue("@design", dgn.Item(tempsr))
                                        cmd.Parameters.AddWithValue("@color", datrd2.GetString(0))
                                        datrd = cmd.ExecuteReader
                                        Try
                                            While datrd.Read
                                                a = PackingList.Items.Count
                                                ' Row layout: item text is column 0, sub-items 1 to
                                                ' 13 are columns 1 to 13, sub-item 14 is exl instead
                                                ' of column 14, then column 15 and column 16. Trim
                                                ' is applied only to columns 0 to 3 and 8.
                                                PackingList.Items.Add(Trim(datrd.GetString(0)))
                                                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(1)))
                                                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(2)))
                                                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(3)))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(4))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(5))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(6))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(7))
                                                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(8)))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(9))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(10))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(11))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(12))
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(13))
                                                PackingList.Items(a).SubItems.Add(exl)
                                                PackingList.Items(a).SubItems.Add(datrd.GetString(15))
                                                ' Column 16 may be missing or NULL; GetString then
                                                ' throws and a single space keeps the sub-item count
                                                ' the same for every row.
                                                Try
                                                    PackingList.Items(a).SubItems.Add(datrd.GetString(16))
                                                Catch ex As Exception
                                                    PackingList.Items(a).SubItems.Add(" ")
                                                End Try
                                            End While
                                        Catch ex As Exception
                                        Finally
                                            datrd.Close()
                                            con2.Close()
                                        End Try
                                    End While
                                Catch ex As Exception
                                Finally
                                    datrd3.Close()
                                    con3.Close()
                                End Try
                            End While
                        Catch ex As Exception
                        Finally
                            datrd1.Close()
                            con1.Close()
                        End Try
                    End While
                    datrd.Close()
                Else
                    ' A quality and design pair with no colors shows this message and stops the
                    ' loop, so later pairs are never listed.
                    MsgBox("Packing Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
                    Exit For
                End If
            Catch ex As Exception
            Finally
                datrd2.Close()
            End Try
        Next
    End Function
    ''' <summary>
    ''' Scans every distinct sno in packingdetail, not just this packing list, and keeps the value
    ''' from the last row the server returns, since there is no ORDER BY. If that last sno is 41,
    ''' txtsno becomes 42.
    ''' </summary>
    Public Function lodsno()
        Dim tsid As Integer = 0
        Dim str As String
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim datrd As MySql.Data.MySqlClient.MySqlDataReader
        str = "select distinct(sno) from packingdetail"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        datrd = cmd.ExecuteReader
        While datrd.Read
            ' Val takes a blank or non-numeric sno as 0, so the reader is always closed below.
            tsid = Val(datrd.GetString(0))
        End While
        datrd.Close()
        Try
            ' Integer plus one is converted to text here; if the conversion throws, the box is
            ' cleared instead.
            txtsno.Text = tsid + 1
        Catch ex As Exception
            txtsno.Text = ""
        End Try
    End Function
    ''' <summary>
    ''' Same header loading as qlty_dsgn_siz, followed by one flat detail query that fills
    ''' PackingList in bale order. Rows end with columns 19 and 18, in that order, as sub-items 16
    ''' and 17.
    ''' </summary>
    Public Function dowork()
        Dim qty As String
        Dim msd As String
        Dim exl As String
        Dim ofob, oeuro As String
        Dim sid As String
        Dim str, str1 As String
        Dim cmd, cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim datrd, datrd1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim tpackingdate, torderdate As String
        str = "select ordersheetno,orderdate,packingdate,lengthtype,invoiceno from packinggeneral where packinglistno=@packingno"
        PackingList.Items.Clear()
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader

        Try
            If datrd.HasRows Then
                datrd.Read()
                cmbOrderSheetNo.Items.Clear()
                cmbOrderSheetNo.Text = datrd.GetString(0)
                exl = datrd.GetString(3)
                txtpakno.Text = packingno
                txtInvoiceNo.Text = datrd.GetString(4)

            End If
            datrd.Close()
        Catch ex As Exception
            datrd.Close()
        End Try

        str = "select marksno from packinginfo where packinglistno=@packingno"
        PackingList.Items.Clear()
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader

        Try
            If datrd.HasRows Then
                datrd.Read()
                txtMarksNo.Text = datrd.GetString(0)
            End If
            datrd.Close()
        Catch ex As Exception
            datrd.Close()
        End Try

        cmd = New MySql.Data.MySqlClient.MySqlCommand
        Dim qt As New List(Of String)
        Dim dgn1 As New List(Of String) 'stringcollection to get desing from the table.
        Dim dgn As New List(Of String)
        Dim sr As Integer
        ' con2 is opened before the query and closed both on the normal path and in the Finally,
        ' so a failure while filling rows still releases it.
        con2.Open()
        ' When CheckBox3 is checked, rows within a bale are ordered by carpetno; otherwise they
        ' are ordered by sno.
        If CheckBox3.Checked Then
            str = "select * from packingdetail where packinglistno=@packingno order by baleno ,carpetno "
        Else
            str = "select * from packingdetail where packinglistno=@packingno order by baleno ,sno "
        End If

        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con2)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        datrd = cmd.ExecuteReader

        Try
            While datrd.Read
                Dim a As Integer
                a = PackingList.Items.Count
                PackingList.Items.Add(Trim(datrd.GetString(0)))
                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(1)))
                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(2)))
                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(3)))
                PackingList.Items(a).SubItems.Add(datrd.GetString(4))
                PackingList.Items(a).SubItems.Add(datrd.GetString(5))
                PackingList.Items(a).SubItems.Add(datrd.GetString(6))
                PackingList.Items(a).SubItems.Add(datrd.GetString(7))
                PackingList.Items(a).SubItems.Add(Trim(datrd.GetString(8)))
                PackingList.Items(a).SubItems.Add(datrd.GetString(9))
                PackingList.Items(a).SubItems.Add(datrd.GetString(10))
                PackingList.Items(a).SubItems.Add(datrd.GetString(11))
                PackingList.Items(a).SubItems.Add(datrd.GetString(12))
                PackingList.Items(a).SubItems.Add(datrd.GetString(13))
                PackingList.Items(a).SubItems.Add(exl)
                PackingList.Items(a).SubItems.Add(datrd.GetString(15))
                ' Sub-item 16 takes column 19 and sub-item 17 takes column 18. SendToExcel reads
                ' sub-item 17 for worksheet column 2 when RadioButton1 is unchecked, so this order
                ' matters.
                Try
                    PackingList.Items(a).SubItems.Add(datrd.GetString(19))
                Catch ex As Exception
                    PackingList.Items(a).SubItems.Add(" ")
                End Try
                Try
                    PackingList.Items(a).SubItems.Add(datrd.GetString(18))
                Catch ex As Exception
                    PackingList.Items(a).SubItems.Add(" ")
                End Try
            End While
            ' Any failure reading or converting the bale number is swallowed by the empty Catch,
            ' which leaves txtBaleNo as it was.
            Dim bale As Integer
            Try
                bale = datrd.GetString(0)
                txtBaleNo.Text = bale + 1
            Catch ex As Exception

            End Try
            Dim sid1 As Integer
            ' Same pattern for txtsno: a failure leaves its current text, which may have come from
            ' lodsno.
            Try
                sid1 = datrd.GetString(18)
                txtsno.Text = sid1 + 1
            Catch ex As Exception

            End Try
            datrd.Close()
            con2.Close()
        Catch ex As Exception
        Finally
            datrd.Close()
            con2.Close()
        End Try
    End Function

    ''' <summary>
    ''' Decrements the COM reference held by the runtime wrapper. Because obj is passed ByVal,
    ''' setting it to Nothing clears only the local copy; GC.Collect runs on every call, whether the
    ''' release succeeded or not.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        'Release the com object 
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' An empty list is refused before the print layouts (Panel14) are offered.
        If PackingList.Items.Count = 0 Then
            MsgBox("Please Add Items In The List.", MsgBoxStyle.Information, "No Data")
            Exit Sub
        End If

        Panel14.Visible = True
    End Sub
    ''' <summary>
    ''' Fills a copy of the packinglist2.xls template: header text in rows 5 to 7, optional column
    ''' captions in row 9, and one worksheet row per ListView item starting at row 10.
    ''' </summary>
    Public Function SendToExcel() As Boolean
        Dim xlApp As Excel.Application = New Excel.Application
        Dim xlsheet As Excel.Worksheet
        Dim xlbook As Excel.Workbook
        ' The template path is built from the application's startup folder, and the sheet is
        ' looked up by its name "sheet1".
        xlbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\packinglist2.xls")
        xlsheet = xlbook.Worksheets("sheet1")
        ' The INVOICE caption is paired with the packing number from txtpakno, not with
        ' txtInvoiceNo.
        xlsheet.Cells(6, 1) = ("INVOICE # : " & txtpakno.Text)
        xlsheet.Cells(6, 7) = ("MARKS : " & txtMarksNo.Text)
        xlsheet.Cells(7, 1) = ("Buyer Order No. & Date : " & cmbOrderSheetNo.Text & "  " & dtpOrderDate.Text)
        xlsheet.Cells(5, 7) = ("Date : " & dtpPackingDate.Text)

        ' RadioButton1 switches the layout: column 2 shows sub-item 5 instead of sub-item 17, and
        ' column 8 shows a sid from purchase instead of the amount.
        If RadioButton1.Checked Then
            xlsheet.Cells(9, 2) = "Carpet No"
            xlsheet.Cells(9, 8) = "Name"
        End If
        Dim count As Integer = 0
        Dim sb As Integer = 1
        Dim row As Integer = 10
        Dim ttlamt As Decimal
        Dim i As Integer
        Dim pcs As String

        For i = 0 To PackingList.Items.Count - 1
            xlsheet.Cells(row, 1) = PackingList.Items(i).SubItems(0).Text
            If RadioButton1.Checked Then
                xlsheet.Cells(row, 2) = PackingList.Items(i).SubItems(5).Text
            Else
                xlsheet.Cells(row, 2) = PackingList.Items(i).SubItems(17).Text
            End If

            ' The leading apostrophe makes Excel store the value as text, so an entry like 007
            ' keeps its zeros.
            xlsheet.Cells(row, 3) = "'" & PackingList.Items(i).SubItems(1).Text
            xlsheet.Cells(row, 4) = PackingList.Items(i).SubItems(2).Text
            xlsheet.Cells(row, 5) = PackingList.Items(i).SubItems(3).Text
            xlsheet.Cells(row, 6) = PackingList.Items(i).SubItems(4).Text
            Dim shap As String
            Dim siz As String
            Dim amt As Decimal
            shap = PackingList.Items(i).SubItems(14).Text
            siz = PackingList.Items(i).SubItems(4).Text
            ' Sub-item 14 holds the packinggeneral LengthType code copied into exl. For a code
            ' other than M, F or Y, calculateArea is not called, so column 7 gets whatever cAREA
            ' already held.
            If shap = "M" Then
                calculateArea(siz, "Meter")
            ElseIf shap = "F" Then
                calculateArea(siz, "Feet")
            ElseIf shap = "Y" Then
                calculateArea(siz, "Yard")
            End If
            xlsheet.Cells(row, 7) = cAREA
            Try
                amt = 0
                ' Rounds through a three-decimal string: a cAREA of 10 gives 10 / 10.764 =
                ' 0.92902..., formatted as "0.929" and stored as 0.929. A failure leaves column 8
                ' empty and the row out of the total.
                amt = Format((cAREA / 10.764), "0.000")
                xlsheet.Cells(row, 8) = amt
                ttlamt += amt
            Catch ex As Exception
            End Try
            If RadioButton1.Checked Then
                Dim baleno As String = ""
                ' Only the first sid read is kept, thanks to Exit While; with no matching purchase
                ' row, column 8 gets an empty string in place of the amount written just above.
                Dim str As String = "select distinct(sid) from purchase where baleno =@baleno"
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@baleno", PackingList.Items(i).SubItems(5).Text)
                Dim datrd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
                Try
                    While datrd.Read
                        baleno = datrd.GetString(0)
                        Exit While
                    End While
                    datrd.Close()
                Catch ex As Exception
                    datrd.Close()
                End Try
                xlsheet.Cells(row, 8) = baleno
            Else


            End If
            sb = sb + 1
            ' One worksheet row per ListView item, in list order, starting at row 10.
            row = row + 1
        Next

        Try
            ' The file name carries day, month and four-digit year without zero padding, so the
            ' 5th of March gives packing_5_3_ followed by the year; if that SaveAs throws, a fixed
            ' name is used instead.
            xlbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\packing_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch
            xlbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\packingabc")
        End Try
        ' Excel is left open and visible for the user; releasing the references afterwards does
        ' not close the workbook.
        xlApp.Application.Visible = True
        releaseObject(xlApp)
        releaseObject(xlbook)
        releaseObject(xlsheet)
    End Function
End Class
