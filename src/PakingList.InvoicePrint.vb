' Fills an Excel template with a packing list and, when CheckBox1 is ticked, an invoice on a
' second sheet of the same workbook. Sheet2 takes header text from the packinggeneral and
' packinginfo rows for packingno, then one row per entry of the PackingList view, grouped under
' headings. Sheet1 takes the same kind of header data for the number in txtpakno, then totals
' built from packingdetail by drilling through distinct quality, design, colour, shape, size and
' rate. Excel stays hidden until sheet2 is filled. The failure handling depends on that: a hidden
' Excel is shut down on error, and a visible one is left open for the user.
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs con already open, and con1 and con3 closed on entry, because they are opened and
    ''' closed here for each size and rate. packingno must be set before the call. The function
    ''' returns no value, so callers get Nothing.
    ''' </summary>
    Public Function prnt_toexcl()
        Dim CatName, CatDesc As String
        ' The Excel instance is created before the Try, so the outer Catch and the release calls
        ' at the end can always reach it.
        Dim oXL As New Excel.Application 'ApplicationClass
        Dim oWB As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        Try

        ' The template path is relative to the startup folder. If the file is missing, Open throws
        ' into the outer Catch, which quits this still-hidden Excel.
        oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\invoicemc_All.xls")
        oSheet = oWB.Worksheets("sheet2")


        Dim cmdExcel As MySqlCommand = New MySqlCommand
        Dim drExcel As MySqlDataReader
        Dim strExcel As String
        ' Every column is read by ordinal from select *, so this code depends on the physical
        ' column order of packinggeneral and packinginfo.
        strExcel = "select * from packinggeneral where packingListNo=@packingListNo"
        cmdExcel = New MySqlCommand(strExcel, con)
        cmdExcel.Parameters.AddWithValue("@packingListNo", packingno)
        drExcel = cmdExcel.ExecuteReader
        ' A GetString on a NULL column throws, and this Catch ends reading silently. Cells written
        ' before the NULL stay as written. If several rows match, the last one read wins.
        Try
            While drExcel.Read()
                oSheet.Cells(3, 5) = drExcel.GetString(1) & "  Dt. " & drExcel.GetString(3)
                oSheet.Cells(5, 5) = drExcel.GetString(2) & "  Dt. " & drExcel.GetString(4)

            End While
        Catch ex As Exception

        Finally
            drExcel.Close()
        End Try
        strExcel = "select * from packinginfo where packingListNo=@packingListNo"
        cmdExcel = New MySqlCommand(strExcel, con)
        cmdExcel.Parameters.AddWithValue("@packingListNo", packingno)
        drExcel = cmdExcel.ExecuteReader
        Try
            While drExcel.Read()
                ' The multiline TextBox is used only to split stored text into lines. Each line
                ' goes one row further down from the block's start row.
                Dim oTextBox As System.Windows.Forms.TextBox
                oTextBox = New System.Windows.Forms.TextBox
                oTextBox.Multiline = True
                oTextBox.Text = drExcel.GetString(2)
                ' For example, text "A" CRLF "B" puts "A" in row 3 and "B" in row 4. Up to six
                ' lines fit before the block that starts at row 9 in the same column.
                For i As Integer = 0 To oTextBox.Lines.Length() - 1
                    oSheet.Cells(3 + i, 1) = oTextBox.Lines(i)
                Next
                oTextBox.Text = drExcel.GetString(4)
                For i As Integer = 0 To oTextBox.Lines.Length() - 1
                    oSheet.Cells(9 + i, 1) = oTextBox.Lines(i)
                Next
                oTextBox.Text = drExcel.GetString(3)
                For i As Integer = 0 To oTextBox.Lines.Length() - 1
                    oSheet.Cells(9 + i, 5) = oTextBox.Lines(i)
                Next
                ' These cells sit at fixed positions in the template, each taking one packinginfo
                ' column.
                oSheet.Cells(14, 3) = drExcel.GetString(11)
                oSheet.Cells(14, 5) = drExcel.GetString(9)
                oSheet.Cells(14, 7) = drExcel.GetString(10)
                oSheet.Cells(16, 1) = drExcel.GetString(16)
                oSheet.Cells(16, 3) = drExcel.GetString(17)
                oSheet.Cells(16, 6) = drExcel.GetString(18)
            End While

        Catch ex As Exception

        Finally
            drExcel.Close()
        End Try
        Dim fiteatch As Integer
        Dim lotno As Integer
        Dim sr_no As Integer
        Dim tot_pcs As Integer
        Dim cnt_lot As Integer
        Dim cnt_ttl As Integer
        Dim cttl As Double
        cnt_ttl = 0
        lotno = 0
        sr_no = 1
        tot_pcs = 0
        cnt_lot = 0
        cttl = 0
        Dim rowno As Integer
        ' Row 19 is the first row below the template's fixed header. rowno only grows, by one per
        ' heading and one per item.
        rowno = 19
        ' Each ListView item becomes one sheet row. Lot and heading changes are found by comparing
        ' with the previous item only, so the list order decides the grouping.
        For i As Integer = 0 To PackingList.Items.Count - 1
            ' The first item always starts a lot. A later item repeating the current lot number
            ' blanks the lot cell, and a different number starts a new lot.
            If i = 0 Then
                cnt_lot = cnt_lot + 1
                lotno = CType(PackingList.Items(i).SubItems(0).Text, Integer)
                oSheet.Cells(rowno, 1) = PackingList.Items(i).SubItems(0).Text
            ElseIf lotno = CType(PackingList.Items(i).SubItems(0).Text, Double) Then
                oSheet.Cells(rowno, 1) = ""

                cnt_lot = cnt_lot + 1
            Else
                lotno = CType(PackingList.Items(i).SubItems(0).Text, Integer)
                oSheet.Cells(rowno, 1) = PackingList.Items(i).SubItems(0).Text
            End If
            ' Column 2 is filled only when RadioButton1 is checked. Otherwise the template's
            ' content in that column is kept.
            If RadioButton1.Checked = True Then
                oSheet.Cells(rowno, 2) = PackingList.Items(i).SubItems(5).Text
            End If
            ' A heading row is written for the first item and whenever the pair of sub-items 1 and
            ' 2 differs from the pair last written. For example, Q1/D1, Q1/D1, Q1/D2 gives
            ' headings above the first and third items.
            If i = 0 Then
                ' The leading apostrophe makes Excel keep the heading as text instead of
                ' converting it to a number or date.
                oSheet.Cells(rowno, 1) = "'" & PackingList.Items(i).SubItems(1).Text & " " & PackingList.Items(i).SubItems(2).Text
                CatName = PackingList.Items(i).SubItems(1).Text
                CatDesc = PackingList.Items(i).SubItems(2).Text
                rowno = rowno + 1
            ElseIf CatName = PackingList.Items(i).SubItems(1).Text And CatDesc = PackingList.Items(i).SubItems(2).Text Then
            Else
                oSheet.Cells(rowno, 1) = "'" & PackingList.Items(i).SubItems(1).Text & " " & PackingList.Items(i).SubItems(2).Text
                CatName = PackingList.Items(i).SubItems(1).Text
                CatDesc = PackingList.Items(i).SubItems(2).Text
                rowno = rowno + 1
            End If
            ' The item row goes below any heading just written, because rowno has already moved
            ' past it.
            oSheet.Cells(rowno, 1) = PackingList.Items(i).SubItems(3).Text
            oSheet.Cells(rowno, 3) = PackingList.Items(i).SubItems(13).Text
            oSheet.Cells(rowno, 4) = PackingList.Items(i).SubItems(8).Text
            oSheet.Cells(rowno, 5) = PackingList.Items(i).SubItems(4).Text
            oSheet.Cells(rowno, 9) = lotno
            ' Each ListView item counts as one piece. Column 6 and the piece count cnt_ttl
            ' therefore grow by one per item.
            oSheet.Cells(rowno, 6) = 1
            oSheet.Cells(rowno, 7) = 1
            cnt_ttl = cnt_ttl + 1
            Dim getcndn1 As String
            Dim size1 As String
            getcndn1 = PackingList.Items(i).SubItems(14).Text
            size1 = PackingList.Items(i).SubItems(4).Text
            ' Sub-item 14 holds the unit code, and calculateArea is called with the matching unit
            ' word for the size in sub-item 4.
            If getcndn1 = "M" Then
                calculateArea(size1, "Meter")
            ElseIf getcndn1 = "F" Then
                calculateArea(size1, "Feet")
            ElseIf getcndn1 = "Y" Then
                calculateArea(size1, "Yard")
            End If
            ' cAREA is the area calculateArea left for this item. It is shown rounded here but
            ' added unrounded to cttl below.
            oSheet.Cells(rowno, 8) = Format(cAREA, "0.00")

            ' Items with fewer sub-items make the indexer throw, and a dash is written instead.
            Try
                oSheet.Cells(rowno, 10) = PackingList.Items(i).SubItems(16).Text

            Catch ex As Exception
                oSheet.Cells(rowno, 10) = "-"
            End Try
            sr_no = sr_no + 1
            rowno = rowno + 1
            cttl = cttl + Convert.ToDouble(cAREA)
        Next
        ' The totals row follows directly after the last item. For example, areas 2.5 and 3.25
        ' give "Pcs  2" and "Area:5.75".
        oSheet.Cells(rowno, 3) = "Total"
        oSheet.Cells(rowno, 6) = "Pcs  " & CStr(cnt_ttl)
        oSheet.Cells(rowno, 8) = "Area:" & Format((cttl), "0.00")
        ' From here on the user can see the workbook. Later failures leave Excel open, and the
        ' outer Catch only releases the references.
        oXL.Application.Visible = True

        ' The invoice part reads everything for pak_no, which comes from the form fields, and
        ' writes to sheet1 of the same workbook.
        If CheckBox1.Checked = True Then
            Dim byr_code, pak_no, os_no, inv_no As String
            Dim shape, color_str, order_no As String
            byr_code = ""
            os_no = ""
            pak_no = ""
            inv_no = ""
            Dim sr_no1 As String
            ' From here on, pak_no holds the packing list number from txtpakno, which need not equal
            ' the packingno used for sheet2.
            byr_code = byrcod.Text
            pak_no = txtpakno.Text
            inv_no = txtInvoiceNo.Text
            os_no = cmbOrderSheetNo.Text
            Dim ord_no As String
            Dim cmdExcel1 As MySqlCommand = New MySqlCommand
            Dim cmdExcel2 As MySqlCommand = New MySqlCommand
            Dim totarea As Decimal = 0.0
            Dim totamt As Decimal = 0.0
            oSheet = oWB.Worksheets("sheet1")

            strExcel = "select * from packinggeneral where packingListNo=@packingListNo"
            cmdExcel = New MySqlCommand(strExcel, con)
            cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
            drExcel = cmdExcel.ExecuteReader
            Dim pack_date As String
            pack_date = ""

            ' The result of Read is not checked. With no header row the Try writes the default
            ' price heading, and column 5 is then left unread.
            drExcel.Read()
            Try
                oSheet.Cells(23, 8) = drExcel.GetString(6)
                oSheet.Cells(23, 9) = drExcel.GetString(7)
                pack_date = drExcel.GetString(3)
            Catch ex As Exception
                oSheet.Cells(23, 8) = "F.O.B.per sq."
                oSheet.Cells(23, 9) = " EURO"
            End Try

            ' This unit value is overwritten for each packingdetail row read further down, before
            ' it is used.
            Dim con_typ As String = ""
            If drExcel.HasRows Then con_typ = drExcel.GetString(5)
            drExcel.Close()

            strExcel = "select * from packinginfo where packingListNo=@packingListNo"
            cmdExcel = New MySqlCommand(strExcel, con)
            cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
            drExcel = cmdExcel.ExecuteReader
            ' The invoice date is the packinggeneral date read above. It stays empty when no row
            ' was found or the read failed.
            oSheet.Cells(3, 6) = inv_no & "  Dt: " & pack_date
            oSheet.Cells(5, 6) = os_no

            ' With no info row either, the buyer and shipping cells are left as in the template.
            If drExcel.Read() Then
            Dim name1 As String
            Dim byadd As String
            Dim othrimpinfo As String
            ' This block has no inner Try. A NULL in any column read here throws to the outer
            ' Catch, which rethrows after releasing the COM references.
            name1 = drExcel.GetString(4)
            byadd = drExcel.GetString(5)
            othrimpinfo = drExcel.GetString(15)

            Dim oTextBox As System.Windows.Forms.TextBox
            oTextBox = New System.Windows.Forms.TextBox
            oTextBox.Multiline = True
            oTextBox.Text = name1
            ' Name lines start at row 8 of column 2. The address-related block starts at row 3 of
            ' the same column.
            For i As Integer = 0 To oTextBox.Lines.Length() - 1
                oSheet.Cells(8 + i, 2) = oTextBox.Lines(i)
            Next

            oTextBox.Text = drExcel.GetString(2)
            For i As Integer = 0 To oTextBox.Lines.Length() - 1
                oSheet.Cells(3 + i, 2) = oTextBox.Lines(i)
            Next

            oTextBox.Text = drExcel.GetString(3)
            For i As Integer = 0 To oTextBox.Lines.Length() - 1
                oSheet.Cells(7 + i, 6) = oTextBox.Lines(i)
            Next
            ' Shipping details go into fixed cells of sheet1, each taking one packinginfo column
            ' by ordinal.
            oSheet.Cells(9, 9) = drExcel.GetString(9)
            oSheet.Cells(10, 9) = drExcel.GetString(10)
            oSheet.Cells(12, 6) = drExcel.GetString(15)

            oSheet.Cells(13, 2) = drExcel.GetString(7)
            oSheet.Cells(13, 4) = drExcel.GetString(8)
            oSheet.Cells(15, 2) = drExcel.GetString(11)
            oSheet.Cells(15, 4) = drExcel.GetString(12)

            oSheet.Cells(17, 2) = drExcel.GetString(13)
            oSheet.Cells(17, 4) = drExcel.GetString(14)

            oTextBox.Text = drExcel.GetString(16)
            For i As Integer = 0 To oTextBox.Lines.Length() - 1
                oSheet.Cells(19 + i, 2) = oTextBox.Lines(i)
            Next

            oTextBox.Text = drExcel.GetString(17)
            For i As Integer = 0 To oTextBox.Lines.Length() - 1
                oSheet.Cells(19 + i, 3) = oTextBox.Lines(i)
            Next

            oTextBox.Text = drExcel.GetString(18)
            For i As Integer = 0 To oTextBox.Lines.Length() - 1
                oSheet.Cells(19 + i, 5) = oTextBox.Lines(i)
            Next
            End If
            drExcel.Close()
            Dim pkdno As String
            Dim rate_ As String
            Dim pdcrt As String
            Dim arr_pkno(2000) As String
            Dim arr_rate(2000) As String
            Dim arr_rno(2000) As String
            Dim pno As Integer
            Dim grss_wt As Decimal
            Dim grss_wtttl As Decimal
            Dim notttl As Integer
            Dim ntval As Decimal
            Dim cntttl As Integer
            cntttl = 0
            ntval = 0
            grss_wtttl = 0
            notttl = 0
            pno = 0
            grss_wt = 0

            Dim catttl As Integer
            Dim artquality As List(Of String) = New List(Of String)()
            Dim artqualitywdes As List(Of String) = New List(Of String)()
            Dim artdesign As List(Of String) = New List(Of String)()
            Dim artdesignwqlty As List(Of String) = New List(Of String)()
            Dim artshape As List(Of String) = New List(Of String)()
            Dim artpcs As List(Of String) = New List(Of String)()
            Dim artcolorwdes As List(Of String) = New List(Of String)()
            Dim artcolor As List(Of String) = New List(Of String)()
            Dim artclrwshp As List(Of String) = New List(Of String)()
            Dim ordno As String
            ordno = cmbOrderSheetNo.Text
            ' The grouping is built level by level in parallel lists that share an index. Each
            ' level's lists are cleared and refilled in turn, so every index ends up holding one
            ' quality, design, colour and shape combination.
            strExcel = "select distinct(quality) from packingdetail where packingListNo=@packingListNo order by quality"
            cmdExcel = New MySqlCommand(strExcel, con)
            cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
            Dim drtabl1 As MySqlDataReader = cmdExcel.ExecuteReader
            Dim drtabl2 As MySqlDataReader
            While drtabl1.Read
                artquality.Add(drtabl1.GetString(0))
            End While
            drtabl1.Close()
            ' For example, quality Q1 with designs D1 and D2 gives artqualitywdes = Q1, Q1 and
            ' artdesign = D1, D2.
            For i As Integer = 0 To artquality.Count - 1
                strExcel = "select distinct(design) from packingdetail where packinglistno=@packingListNo and quality=@quality order by design"
                cmdExcel = New MySqlCommand(strExcel, con)
                cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
                cmdExcel.Parameters.AddWithValue("@quality", artquality(i))
                drtabl2 = cmdExcel.ExecuteReader
                While drtabl2.Read
                    artqualitywdes.Add(artquality(i))
                    artdesign.Add(drtabl2.GetString(0))
                End While
                drtabl2.Close()
            Next
            ' artquality is reused here to hold the quality for each colour entry, in step with
            ' artdesignwqlty and artcolor.
            artquality.Clear()
            For i As Integer = 0 To artqualitywdes.Count - 1
                strExcel = "select distinct(color) from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design order by color"
                cmdExcel = New MySqlCommand(strExcel, con)
                cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
                cmdExcel.Parameters.AddWithValue("@quality", artqualitywdes(i))
                cmdExcel.Parameters.AddWithValue("@design", artdesign(i))
                drtabl1 = cmdExcel.ExecuteReader
                While drtabl1.Read
                    artquality.Add(artqualitywdes(i))
                    artdesignwqlty.Add(artdesign(i))
                    artcolor.Add(drtabl1.GetString(0))
                End While
                drtabl1.Close()
            Next
            artqualitywdes.Clear()
            artdesign.Clear()
            artcolorwdes.Clear()
            ' After this loop artqualitywdes, artdesign, artcolorwdes and artclrwshp hold the
            ' final combinations in quality, design, colour, shape order.
            For i As Integer = 0 To artquality.Count - 1
                strExcel = "select distinct(shape) from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design and color=@color order by shape"
                cmdExcel = New MySqlCommand(strExcel, con)
                cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
                cmdExcel.Parameters.AddWithValue("@quality", artquality(i))
                cmdExcel.Parameters.AddWithValue("@design", artdesignwqlty(i))
                cmdExcel.Parameters.AddWithValue("@color", artcolor(i))
                drtabl1 = cmdExcel.ExecuteReader
                While drtabl1.Read
                    artqualitywdes.Add(artquality(i))
                    artdesign.Add(artdesignwqlty(i))
                    artcolorwdes.Add(artcolor(i))
                    artclrwshp.Add(drtabl1.GetString(0))
                End While
                drtabl1.Close()
            Next
            artquality.Clear()
            artdesignwqlty.Clear()
            artcolor.Clear()

            Dim drExcel3 As MySqlDataReader = Nothing
            Dim arrratamt As New List(Of String)()
            Dim totnn_pcs As Integer = 0
            Dim hght_chk As Integer = 0
            Dim pcs_total As Integer = 0
            Dim area_total As Decimal = 0.0
            Dim ntvalttl As Decimal = 0.0
            ' heading_done forces the first invoice heading, because CatName and CatDesc still
            ' hold the last values from the packing list loop.
            Dim heading_done As Integer = 0
            ' Each combination is expanded into its sizes, and each size into its rates, giving
            ' one candidate invoice row per size and rate.
            For i As Integer = 0 To artqualitywdes.Count - 1
                Dim areaypc As Decimal = 0.0
                Dim pcs As Short = 0
                Dim size_str As String = ""
                areaypc = 0.0
                pcs = 0
                Dim allrigtn As Boolean = False
                ' The size reader stays open on con while the nested queries run. MySQL Connector
                ' allows one open reader per connection, so the rate and piece queries use con3
                ' and con1.
                strExcel = "select distinct(size) from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design and color=@color and shape=@shape order by size"
                cmdExcel = New MySqlCommand(strExcel, con)
                cmdExcel.Parameters.AddWithValue("@packingListNo", pak_no)
                cmdExcel.Parameters.AddWithValue("@quality", artqualitywdes(i))
                cmdExcel.Parameters.AddWithValue("@design", artdesign(i))
                cmdExcel.Parameters.AddWithValue("@color", artcolorwdes(i))
                cmdExcel.Parameters.AddWithValue("@shape", artclrwshp(i))
                Dim drExcel1 As MySqlDataReader = cmdExcel.ExecuteReader
                While drExcel1.Read
                    Try
                        ' con3 is opened and closed once per size. If Open or the rate query
                        ' fails, the Catch drops that size and the Finally closes con3.
                        con3.Open()
                        ' Rates are looked up without colour or shape, so some rates belong to
                        ' other combinations. The piece query below then finds no rows, pcs
                        ' stays 0, and the guard further down skips the row.
                        strExcel = "select distinct(rate) from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design and size=@size"
                        cmdExcel1 = New MySqlCommand(strExcel, con3)
                        cmdExcel1.Parameters.AddWithValue("@packingListNo", pak_no)
                        cmdExcel1.Parameters.AddWithValue("@quality", artqualitywdes(i))
                        cmdExcel1.Parameters.AddWithValue("@design", artdesign(i))
                        cmdExcel1.Parameters.AddWithValue("@size", drExcel1.GetString(0))
                        Dim drExcel2 As MySqlDataReader = cmdExcel1.ExecuteReader
                        While drExcel2.Read
                            ' pcs is reset for every rate, so each size and rate pair is counted
                            ' on its own.
                            Dim rate_rf As Decimal = 0.0
                            pcs = 0
                            Try
                                con1.Open()

                                rate_rf = 0.0
                                ' The rate text is converted implicitly to Decimal. Non-numeric
                                ' text throws into the Catch below, which leaves pcs at 0, so no
                                ' row is written.
                                rate_rf = drExcel2.GetString(0)
                                strExcel = "select * from packingdetail where packinglistno=@packingListNo and quality=@quality and design=@design and size=@size and rate=@rate and color=@color and shape=@shape"
                                cmdExcel2 = New MySqlCommand(strExcel, con1)
                                cmdExcel2.Parameters.AddWithValue("@packingListNo", pak_no)
                                cmdExcel2.Parameters.AddWithValue("@quality", artqualitywdes(i))
                                cmdExcel2.Parameters.AddWithValue("@design", artdesign(i))
                                cmdExcel2.Parameters.AddWithValue("@size", drExcel1.GetString(0))
                                cmdExcel2.Parameters.AddWithValue("@rate", rate_rf)
                                cmdExcel2.Parameters.AddWithValue("@color", artcolorwdes(i))
                                cmdExcel2.Parameters.AddWithValue("@shape", artclrwshp(i))
                                ' Each matching piece row adds one to pcs and its own area to
                                ' areaypc, using the unit code in that row.
                                drExcel3 = cmdExcel2.ExecuteReader

                                While drExcel3.Read
                                    size_str = drExcel3.GetString(4)
                                    color_str = drExcel3.GetString(3)
                                    order_no = drExcel3.GetString(13)
                                    shape = drExcel3.GetString(8)
                                    con_typ = drExcel3.GetString(6)
                                    ' Any unit code other than M or Y is measured in feet
                                    ' here, unlike the packing list sheet, which only handles
                                    ' M, F and Y.
                                    If con_typ = "M" Then
                                        con_typ = "Meter"
                                    ElseIf con_typ = "Y" Then
                                        con_typ = "Yard"
                                    Else
                                        con_typ = "Feet"
                                    End If
                                    ' For example, two pieces with areas 1.5 and 2.25 give pcs 2
                                    ' and areaypc 3.75.
                                    pcs = pcs + 1
                                    calculateArea(size_str, con_typ)
                                    areaypc = areaypc + cAREA

                                End While
                                drExcel3.Close()
                                con1.Close()
                            Catch ex As Exception
                                If drExcel3 IsNot Nothing Then drExcel3.Close()
                                con1.Close()
                            End Try
                            artpcs.Add(pcs)
                            ' After the first heading, later headings appear only when quality or design changes.
                            If heading_done = 0 Then
                                oSheet.Cells(24 + hght_chk, 2) = artqualitywdes(i) & " " & artdesign(i)
                                CatDesc = artdesign(i)
                                CatName = artqualitywdes(i)
                                hght_chk = hght_chk + 1
                                heading_done = 1
                            ElseIf CatName = artqualitywdes(i) And CatDesc = artdesign(i) Then
                            Else
                                oSheet.Cells(24 + hght_chk, 2) = artqualitywdes(i) & " " & artdesign(i)
                                CatDesc = artdesign(i)
                                CatName = artqualitywdes(i)
                                hght_chk = hght_chk + 1
                            End If

                            ' Only combinations with at least one piece produce an invoice row.
                            If pcs > 0 Then
                                ' The row is written at 24 plus the rows used so far, below any
                                ' heading just added.
                                oSheet.Cells(24 + hght_chk, 2) = color_str
                                oSheet.Cells(24 + hght_chk, 3) = order_no
                                oSheet.Cells(24 + hght_chk, 4) = shape
                                oSheet.Cells(24 + hght_chk, 5) = drExcel1.GetString(0)
                                oSheet.Cells(24 + hght_chk, 6) = pcs
                                totnn_pcs = totnn_pcs + pcs
                                calculateArea(size_str, con_typ)
                                oSheet.Cells(24 + hght_chk, 7) = areaypc
                                oSheet.Cells(24 + hght_chk, 8) = Format((rate_rf), "0.00")
                                ' The amount is the rate times the summed area. For example, rate
                                ' 10 and area 3.75 give 37.50.
                                oSheet.Cells(24 + hght_chk, 9) = Format((rate_rf * areaypc), "0.00")
                                ' totamt adds unrounded amounts and is used for the amount in
                                ' words. ntvalttl adds the rounded cell values and is used for the
                                ' total cell, so the two can differ in the last digit.
                                totamt = totamt + (areaypc * rate_rf)
                                pcs_total = pcs_total + pcs
                                area_total = area_total + areaypc
                                ntvalttl = ntvalttl + Format((rate_rf * areaypc), "0.00")
                                totarea = totarea + areaypc
                                arrratamt.Add(areaypc)
                                hght_chk = hght_chk + 1
                                ' areaypc is cleared only after a row is written. When pcs is 0 no
                                ' row was read, so it is already 0.
                                areaypc = 0.0
                            End If
                        End While
                        drExcel2.Close()

                    Catch ex As Exception
                    Finally
                        con3.Close()
                    End Try

                End While
                drExcel1.Close()
            Next

            ' hght_chk counted rows from the start row. Adding 24 turns it into the absolute row
            ' of the first free line.
            hght_chk = hght_chk + 24
            Dim totamt1 As String
            totamt1 = totamt
            Dim decval As String
            Dim wrd_val As String
            Dim mystr3 As String
            totamt1 = totamt
            ' The total is split at the decimal point. For example, "37.05" gives TextNumber("37")
            ' & " Point" & " Zero " & TextNumber("5").
            Dim mystr2() As String = Split(totamt1, ".")
            mystr3 = TextNumber(mystr2(0))
            ' A total of zero or less is written only as "Zero". The comparison converts the text
            ' back to a number.
            If totamt1 > 0 Then
                Try
                    ' With no fractional part, mystr2(1) throws before " Point" is added, so the
                    ' words stop at the whole part.
                    decval = mystr2(1)
                    mystr3 = mystr3 & " Point"
                    For ix As Integer = 1 To decval.Length
                        ' Each fractional digit is written separately: a zero as " Zero ", and any
                        ' other digit through TextNumber.
                        If Mid(decval, ix, 1) = 0 Then
                            mystr3 = mystr3 & " Zero "
                        Else
                            wrd_val = Mid(decval, ix, 1)
                            mystr3 = mystr3 & TextNumber((wrd_val))

                        End If
                    Next
                Catch ex As Exception

                End Try
            Else
                mystr3 = "Zero"
            End If

            totamt1 = TextNumber(totamt1)
            ' Two blank rows are left between the last item and the total line.
            hght_chk = hght_chk + 3
            oSheet.Cells(hght_chk, 5) = "TOTAL"
            oSheet.Cells(hght_chk, 6) = pcs_total
            oSheet.Cells(hght_chk, 7) = Format((area_total), "0.00")
            oSheet.Cells(hght_chk, 9) = Format((ntvalttl), "0.00")
            hght_chk = hght_chk + 1
            oSheet.Cells(hght_chk, 2) = "Gross Wt."
            oSheet.Cells(hght_chk, 4) = "Kgs"
            hght_chk = hght_chk + 1
            oSheet.Cells(hght_chk, 2) = "Net Wt."
            oSheet.Cells(hght_chk, 4) = "Kgs"
            hght_chk = hght_chk + 1
            oSheet.Cells(hght_chk, 2) = "Amount in (Words)"
            hght_chk = hght_chk + 1
            ' "Only" is appended straight to the words text.
            oSheet.Cells(hght_chk, 2) = mystr3 & "Only"
            hght_chk = hght_chk + 2
            ' The signature and declaration lines follow, each on its own row, at columns fixed by
            ' the template.
            oSheet.Cells(hght_chk, 8) = "For Northwind Weaving Co. (Pvt.)Ltd."
            hght_chk = hght_chk + 1
            oSheet.Cells(hght_chk, 2) = "Declaration :"
            hght_chk = hght_chk + 1
            oSheet.Cells(hght_chk, 2) = "We declare that this invoice show the actual price of the"
            hght_chk = hght_chk + 1
            oSheet.Cells(hght_chk, 2) = "goods described and that all particulares are true and correct."
            oSheet.Cells(hght_chk, 7) = "Auth.Sig. / Director "
        End If
        Catch ex As Exception
            ' A hidden Excel has not been handed to the user yet, so it is closed here.
            If Not oXL.Visible Then
                ' The hidden workbook is closed without saving before Excel quits, so no template
                ' changes are kept.
                If oWB IsNot Nothing Then oWB.Close(False)
                oXL.Quit()
            End If
            If oSheet IsNot Nothing Then releaseObject(oSheet)
            If oWB IsNot Nothing Then releaseObject(oWB)
            releaseObject(oXL)
            ' The original exception is rethrown after cleanup. The SaveAs below is skipped on
            ' this path.
            Throw
        End Try
        Try
            ' The name carries the 24-hour time to the second, plus the day and year but not the
            ' month. Any SaveAs exception is ignored, and the workbook stays open in the visible
            ' Excel.
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\packing_" & Format((System.DateTime.Now), "HH_mm_ss_dd_yyyy"))
        Catch ex As Exception

        End Try
        ' The references are released, but Excel stays running and visible with the workbook open
        ' for the user.
        releaseObject(oXL)
        releaseObject(oWB)
        releaseObject(oSheet)

    End Function
End Class
