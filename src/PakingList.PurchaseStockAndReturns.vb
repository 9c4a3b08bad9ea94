' Handles stock selection and packing returns for the packing list form. It fills combo boxes and
' the stocks list view from MySQL tables, copies a clicked stock row into the packing entry
' fields, and moves a packed carpet back to stock. Queries run on the shared connection con, which
' must already be open. A second connection, con2, is opened and closed around each nested
' statement, because con still has an open reader at that point. The shared field indexes holds
' the selected indices of whichever list view was handled last, and choosing a saved packing list
' hands off to BackgroundWorker1.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports Microsoft.Reporting.WinForms 'should be installed(Microsoft Report Viewer 2012 Runtime)
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing.printing
Partial Public Class PakingList


    ''' <summary>
    ''' Lists carpets from purchase that have no row in packingdetail yet. Only the first non-empty
    ''' filter applies, in this order: challan, quality with design, design, quality, colour, size.
    ''' The stocks column order set here (carpet no, quality, design, colour, size, quantity, order
    ''' no, length, shape, remark) is what fill_from_selected_stock reads back by index.
    ''' </summary>
    Public Function load_data1()
        ' If every filter box is empty, no branch assigns str, so the command below is created
        ' with no query text.
        Dim str As String
        stocks.Items.Clear()
        ' Nothing is queried unless one of these two radio buttons is checked; otherwise the only
        ' effect is that stocks is cleared.
        If RadioButton7.Checked = True Or rbnSelectedOrderNo.Checked = True Then
            Try
                If cmbbilno.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where challan =@challan"
                ElseIf cmbqltyy.Text <> "" And cmbdgnn.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where quality=@quality and design=@design"
                ElseIf cmbqltyy.Text = "" And cmbdgnn.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where design=@design"
                ElseIf cmbqltyy.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where quality=@quality"
                ElseIf cmbdgnn.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where design=@design"
                ElseIf cmbcolr.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where color=@color"
                ElseIf cmbszz.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,yearcod,osno,len,shape,remark from purchase where siz=@siz"
                End If
            Catch ex As Exception
                MsgBox("Please Select Quality,Design,Color,Size or Only Quality or Only Design or Only Color or Only Size ")
            End Try
            txtcarpetno.Items.Clear()
            Dim cmd As New MySqlCommand(str, con)
            ' All five parameters are bound whichever query was picked; only those whose
            ' placeholders appear in str take effect.
            cmd.Parameters.AddWithValue("@challan", cmbbilno.Text)
            cmd.Parameters.AddWithValue("@quality", cmbqltyy.Text)
            cmd.Parameters.AddWithValue("@design", cmbdgnn.Text)
            cmd.Parameters.AddWithValue("@color", cmbcolr.Text)
            cmd.Parameters.AddWithValue("@siz", cmbszz.Text)
            Dim rdr As MySqlDataReader = cmd.ExecuteReader
            Try
                If rdr.HasRows Then
                    stocks.Items.Clear()
                    Dim i As Integer = 0
                    Dim x As Integer = 0
                    Dim derivedCarpetNo As String = ""
                    Dim temCarpetNo As String = ""
                    ' Each purchase row costs one extra packingdetail lookup. It runs on con2
                    ' because con is held by rdr until this outer loop ends.
                    While rdr.Read
                        derivedCarpetNo = rdr.GetString(0)
                        con2.Open()
                        Dim varExist As String = False
                        Dim str1 As String = "select carpetno from packingdetail where carpetno =@carpetno"
                        Dim cmd1 As New MySqlCommand(str1, con2)
                        cmd1.Parameters.AddWithValue("@carpetno", derivedCarpetNo)
                        Dim rdr1 As MySqlDataReader = cmd1.ExecuteReader
                        varExist = False
                        Try
                            While rdr1.Read
                                temCarpetNo = rdr1.GetString(0)
                                ' The query already filters on carpetno, so any returned row means
                                ' the carpet is packed; the string compare only confirms the
                                ' match.
                                If derivedCarpetNo = temCarpetNo Then
                                    varExist = True
                                    Exit While
                                End If
                            End While
                            rdr1.Close()
                            con2.Close()
                        Catch ex As Exception
                            rdr1.Close()
                            con2.Close()
                        End Try
                        If varExist = False Then
                            ' x is the index of the item just added, because stocks was cleared
                            ' before the loop; stocks.Items(x) is therefore always the new row.
                            txtcarpetno.Items.Add(rdr.GetString(0))
                            txtcarpetno.AutoCompleteCustomSource.Add(rdr.GetString(0))
                            stocks.Items.Add(rdr.GetString(0))
                            stocks.Items(x).SubItems.Add(rdr.GetString(1))
                            stocks.Items(x).SubItems.Add(rdr.GetString(2))
                            stocks.Items(x).SubItems.Add(rdr.GetString(3))
                            stocks.Items(x).SubItems.Add(rdr.GetString(4))
                            ' The quantity column is fixed at 1 per carpet; the yearcod value at
                            ' ordinal 5 is selected but not used.
                            stocks.Items(x).SubItems.Add(1)
                            stocks.Items(x).SubItems.Add(rdr.GetString(6))
                            stocks.Items(x).SubItems.Add(rdr.GetString(7))
                            stocks.Items(x).SubItems.Add(rdr.GetString(8))
                            stocks.Items(x).SubItems.Add(rdr.GetString(9))
                            x = x + 1
                            i = i + 1
                        End If
                    End While
                    rdr.Close()
                    ' Shows how many unpacked carpets were listed; for example, 12 purchase rows
                    ' with 3 already in packingdetail gives 9.
                    TextBox1.Text = i
                Else
                    MsgBox("Stock is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
                End If
            Catch ex As Exception
            Finally
                ' Also reached after an error, so the reader on con is released before the next
                ' query on that connection.
                rdr.Close()
            End Try
            loadCarpetNoFromList()
        End If
    End Function

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so either change enables the challan filter
    ''' and empties the stocks list.
    ''' </summary>
    Private Sub rbnSelectedOrderNo_CheckedChanged(sender As Object, e As EventArgs) Handles rbnSelectedOrderNo.CheckedChanged
        cmbbilno.Enabled = True
        Label56.Enabled = True
        stocks.Items.Clear()
    End Sub


    ''' <summary>
    ''' Returns True when finishedstock has at least one in-stock order number; the values are read
    ''' and discarded. The Finally close still runs after Return.
    ''' </summary>
    Public Function LoadOrderNo() As Boolean
        Dim str As String
        str = "select distinct(osno) from finishedstock where instock=1"
        Dim cmd As New MySqlCommand(str, con)
        Dim rdr As MySqlDataReader = cmd.ExecuteReader
        Try
            If rdr.HasRows = True Then
                While rdr.Read
                End While
                rdr.Close()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            rdr.Close()
        End Try
    End Function

    Private Sub rbnWithoutStock_CheckedChanged(sender As Object, e As EventArgs) Handles rbnWithoutStock.CheckedChanged
    End Sub

    ''' <summary>
    ''' Steps back one tab, whereas btnPrevPacking always jumps to the first tab.
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        TabControl1.SelectTab(TabControl1.SelectedIndex - 1)
    End Sub

    Private Sub PackingList_DoubleClick(sender As Object, e As EventArgs) Handles PackingList.DoubleClick
        pac_return()

    End Sub
    ''' <summary>
    ''' Moves one packed carpet back to stock. It copies the carpet's packingdetail row into
    ''' packingdetail_ret with the packing date appended, sets instock in finishedstock, deletes the
    ''' packingdetail row and removes the list view row. Nothing happens unless txtpakno has text
    ''' and the user confirms.
    ''' </summary>
    Public Sub pac_return()
        Dim index As Integer
        Dim pakno As String

        If txtpakno.Text = "" Then Exit Sub
        If MsgBox("Are You Sure To Return This CarpetNo.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        indexes = PackingList.SelectedIndices
        ' The empty loop only leaves index at the last selected position. With several rows
        ' selected only the last is returned, and with none selected index stays 0, so the first
        ' row is used.
        For Each index In indexes
        Next
        ' Column 5 of the packing list row holds the carpet number, used as the key in
        ' packingdetail and finishedstock.
        pakno = PackingList.Items(index).SubItems(5).Text
        Dim str As String
        str = "select * from packingdetail where carpetno=@carpetno"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@carpetno", pakno)
        Dim rdr As MySqlDataReader = cmd.ExecuteReader
        Try
            rdr.Read()
            Try
                Dim str1 As String

                con2.Open()
                ' The insert is positional with no column list: sixteen values are copied from
                ' packingdetail columns 0 to 15, then the dtpPackingDate text is added as the
                ' seventeenth.
                str1 = "insert into packingdetail_ret values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16)"
                Dim cmd1 As New MySqlCommand(str1, con2)
                ' If reading any column fails, the insert is skipped, yet the update and delete
                ' below still run.
                For col As Integer = 0 To 15
                    cmd1.Parameters.AddWithValue("@p" & col, rdr.GetString(col))
                Next
                cmd1.Parameters.AddWithValue("@p16", dtpPackingDate.Text)
                cmd1.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                con2.Close()
            End Try
            Try
                Dim st As String
                Dim cmd3 As MySqlCommand
                con2.Open()
                ' finishedstock keys the carpet by baleNo while packingdetail uses CarpetNo; both
                ' receive the same value. Setting instock to 1 makes the carpet count again in
                ' queries filtered on instock, such as LoadOrderNo.
                st = "update finishedstock set instock=1 where baleNo=@pakno"
                cmd3 = New MySqlCommand(st, con2)
                cmd3.Parameters.AddWithValue("@pakno", pakno)
                cmd3.ExecuteNonQuery()
                Dim st2 As String
                Dim cmd4 As MySqlCommand
                st2 = "delete from packingdetail where CarpetNo=@pakno"
                cmd4 = New MySqlCommand(st2, con2)
                cmd4.Parameters.AddWithValue("@pakno", pakno)
                cmd4.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                con2.Close()
            End Try
            MsgBox("Carpet Return Successfully.")
            ' The row is removed by position, so it leaves the list view regardless of whether the
            ' database steps above succeeded.
            PackingList.Items.RemoveAt(index)
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Sub

    Private Sub PackingList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PackingList.SelectedIndexChanged
        ' Only refreshes the shared indexes field; the loop has no effect.
        indexes = PackingList.SelectedIndices
        For Each index In indexes
        Next
    End Sub
    Private Sub stocks_DoubleClick(sender As Object, e As EventArgs) Handles stocks.DoubleClick
        fill_from_selected_stock()
    End Sub
    ''' <summary>
    ''' Copies the selected stocks row into the packing entry fields by the column positions
    ''' load_data1 builds. Weights are reset to zero and the carton count to one. With several rows
    ''' selected, the last one's values remain.
    ''' </summary>
    Public Function fill_from_selected_stock()
        indexes = stocks.SelectedIndices
        For Each indexForStockList In indexes
            If stocks.Items(indexForStockList).Selected = True Then
                txtcarpetno.Text = stocks.Items(indexForStockList).SubItems(0).Text
                txtquality.Text = stocks.Items(indexForStockList).SubItems(1).Text
                txtdesign.Text = stocks.Items(indexForStockList).SubItems(2).Text
                txtcolor.Text = stocks.Items(indexForStockList).SubItems(3).Text
                txtsize.Text = stocks.Items(indexForStockList).SubItems(4).Text
                txtshape.Text = stocks.Items(indexForStockList).SubItems(8).Text
                txtGrWt.Text = 0.0
                txtWt.Text = 0.0
                ' Column 6, the order number, feeds both the order field and Txtchgordr.
                txtOrderNo.Text = stocks.Items(indexForStockList).SubItems(6).Text
                Txtchgordr.Text = stocks.Items(indexForStockList).SubItems(6).Text
                labelNoOfCarton.Text = 1
                ' Column 5, the quantity that load_data1 sets to 1, fills the quantity label and
                ' piece count. It also replaces the listed-carpet count that load_data1 left in
                ' TextBox1.
                LabelQuantity.Text = stocks.Items(indexForStockList).SubItems(5).Text
                txtpc.Text = stocks.Items(indexForStockList).SubItems(5).Text
                labLengthType.Text = stocks.Items(indexForStockList).SubItems(7).Text
                Labeltno.Text = stocks.Items(indexForStockList).SubItems(9).Text
                TextBox1.Text = stocks.Items(indexForStockList).SubItems(5).Text
            End If
        Next
    End Function

    Private Sub stocks_MouseClick(sender As Object, e As MouseEventArgs) Handles stocks.MouseClick
        fill_from_selected_stock()
    End Sub

    ''' <summary>
    ''' Only recolours rows: selected rows turn pink and every other row is reset, so the highlight
    ''' follows the current selection.
    ''' </summary>
    Private Sub stocks_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles stocks.MouseDoubleClick
        Dim i As Integer = 0
        For i = 0 To stocks.Items.Count() - 1
            If stocks.Items(i).Selected = True Then
                stocks.Items(i).BackColor = Color.Pink
            Else
                stocks.Items(i).BackColor = Color.Transparent
            End If
        Next
    End Sub
    Private Sub stocks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles stocks.SelectedIndexChanged
    End Sub

    Private Sub btnNextPacking_Click(sender As Object, e As EventArgs) Handles btnNextPacking.Click
        TabControl1.SelectTab(TabControl1.SelectedIndex + 1)
    End Sub

    Private Sub btnPrevPacking_Click(sender As Object, e As EventArgs) Handles btnPrevPacking.Click
        TabControl1.SelectTab(0)
    End Sub

    ''' <summary>
    ''' Same forward step as btnNextPacking.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        TabControl1.SelectTab(TabControl1.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Fills the shipment fields from the packinginfo row for the chosen packing list number,
    ''' mapping columns 1 to 18 in order; column 0 is not read. If several rows match, the last
    ''' one's values remain.
    ''' </summary>
    Private Sub cmbPackingInfo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPackingInfo.SelectedIndexChanged
        Dim rdr As MySqlDataReader
        Dim str As String
        str = "select * from packinginfo where packinglistno=@packinglistno"
        Try
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@packinglistno", cmbPackingInfo.Text)
            rdr = cmd.ExecuteReader
            If rdr.HasRows Then
                While rdr.Read
                    cmbBuyerCode.Text = rdr.GetString(1)
                    txtExporter.Text = rdr.GetString(2)
                    txtBuyerIfOther.Text = rdr.GetString(3)
                    txtConsignee.Text = rdr.GetString(4)
                    txtExporterRef.Text = rdr.GetString(5)
                    txtNotifyAddress.Text = rdr.GetString(6)
                    txtPreCarriageBy.Text = rdr.GetString(7)
                    txtPlaceOfReceipt.Text = rdr.GetString(8)
                    txtCountryOfOrgin.Text = rdr.GetString(9)
                    txtCountryOfFinal.Text = rdr.GetString(10)
                    txtvesselfilghtno.Text = rdr.GetString(11)
                    txtportofloading.Text = rdr.GetString(12)
                    txtportofdischarge.Text = rdr.GetString(13)
                    txtfinaldestination.Text = rdr.GetString(14)
                    txtTermOfPayment.Text = rdr.GetString(15)
                    txtMarksNo.Text = rdr.GetString(16)
                    txtKindsOfPackage.Text = rdr.GetString(17)
                    txtDescriptionOfGoods.Text = rdr.GetString(18)
                End While
                rdr.Close()
            Else
                MsgBox("Buyer Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
        ' A second close with errors ignored, so cleanup never throws out of the handler.
        Try
            rdr.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the picker panel and lists every packing list with its order sheet number. Picking one
    ''' in LoadPacking continues in the KeyDown or MouseDoubleClick handler below.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Panel13.Visible = True
        Dim str8 As String
        str8 = "select packinglistno,ordersheetno from packinggeneral"
        LoadPacking.Items.Clear()
        Dim cmd8 As New MySqlCommand(str8, con)
        Dim rdr8 As MySqlDataReader = cmd8.ExecuteReader
        Try
            Dim i As Integer
            If rdr8.HasRows Then
                While rdr8.Read
                    ' Taking the count before Add gives the new item's index; for example, with 3
                    ' items listed the new one is Items(3).
                    i = LoadPacking.Items.Count
                    LoadPacking.Items.Add(rdr8.GetString(0))
                    LoadPacking.Items(i).SubItems.Add(rdr8.GetString(1))
                End While
                rdr8.Close()
            End If
        Catch ex As Exception
        Finally
            rdr8.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills both the packing entry combos and the filter combos with distinct quality, design,
    ''' colour and size values from finishedstock, each as an item and an autocomplete entry.
    ''' Nothing is cleared first, so values are added to whatever the boxes already hold.
    ''' </summary>
    Public Function Load_pckqlt_dsgn()
        Dim str, str1, str2, str3 As String
        str = "select distinct(quality) from finishedstock order by quality "
        Dim cmd As New MySqlCommand(str, con)
        Dim rdr As MySqlDataReader = cmd.ExecuteReader
        Try
            While rdr.Read
                txtquality.Items.Add(rdr.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(rdr.GetString(0))
                cmbqltyy.Items.Add(rdr.GetString(0))
                cmbqltyy.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
        ' Every query reuses con, so the previous reader must be closed first, which the Finally
        ' above ensures.
        str1 = "select distinct(design) from finishedstock order by design"
        Dim cmd1 As New MySqlCommand(str1, con)
        Dim rdr1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            While rdr1.Read
                txtdesign.Items.Add(rdr1.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(rdr1.GetString(0))
                cmbdgnn.Items.Add(rdr1.GetString(0))
                cmbdgnn.AutoCompleteCustomSource.Add(rdr1.GetString(0))
            End While
            rdr1.Close()
        Catch ex As Exception
        Finally
            rdr1.Close()
        End Try

        str2 = "select distinct(color) from finishedstock order by color"
        Dim cmd2 As New MySqlCommand(str2, con)
        Dim rdr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            While rdr2.Read
                txtcolor.Items.Add(rdr2.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(rdr2.GetString(0))
                cmbcolr.Items.Add(rdr2.GetString(0))
                cmbcolr.AutoCompleteCustomSource.Add(rdr2.GetString(0))
            End While
            rdr2.Close()
        Catch ex As Exception
        Finally
            rdr2.Close()
        End Try

        str3 = "select distinct(siz) from finishedstock order by siz"
        Dim cmd3 As New MySqlCommand(str3, con)
        Dim rdr3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While rdr3.Read
                txtsize.Items.Add(rdr3.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(rdr3.GetString(0))

                cmbszz.Items.Add(rdr3.GetString(0))
                cmbszz.AutoCompleteCustomSource.Add(rdr3.GetString(0))

            End While
            rdr3.Close()
        Catch ex As Exception
        Finally
            rdr3.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same filling as Load_pckqlt_dsgn but from sheetdetails. Neither method clears the boxes, so
    ''' calling both lists the values of both tables, and a value found in both appears twice.
    ''' </summary>
    Public Function Load_pckqlt_dsgn2()
        Dim str, str1, str2, str3 As String
        str = "select distinct(quality) from sheetdetails order by quality "
        Dim cmd As New MySqlCommand(str, con)
        Dim rdr As MySqlDataReader = cmd.ExecuteReader
        Try
            While rdr.Read
                txtquality.Items.Add(rdr.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(rdr.GetString(0))
                cmbqltyy.Items.Add(rdr.GetString(0))
                cmbqltyy.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
        str1 = "select distinct(design) from sheetdetails order by design"
        Dim cmd1 As New MySqlCommand(str1, con)
        Dim rdr1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            While rdr1.Read
                txtdesign.Items.Add(rdr1.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(rdr1.GetString(0))
                cmbdgnn.Items.Add(rdr1.GetString(0))
                cmbdgnn.AutoCompleteCustomSource.Add(rdr1.GetString(0))
            End While
            rdr1.Close()
        Catch ex As Exception
        Finally
            rdr1.Close()
        End Try

        str2 = "select distinct(color) from sheetdetails order by color"
        Dim cmd2 As New MySqlCommand(str2, con)
        Dim rdr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            While rdr2.Read
                txtcolor.Items.Add(rdr2.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(rdr2.GetString(0))
                cmbcolr.Items.Add(rdr2.GetString(0))
                cmbcolr.AutoCompleteCustomSource.Add(rdr2.GetString(0))
            End While
            rdr2.Close()
        Catch ex As Exception
        Finally
            rdr2.Close()
        End Try

        str3 = "select distinct(siz) from sheetdetails order by siz"
        Dim cmd3 As New MySqlCommand(str3, con)
        Dim rdr3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While rdr3.Read
                txtsize.Items.Add(rdr3.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(rdr3.GetString(0))

                cmbszz.Items.Add(rdr3.GetString(0))
                cmbszz.AutoCompleteCustomSource.Add(rdr3.GetString(0))

            End While
            rdr3.Close()
        Catch ex As Exception
        Finally
            rdr3.Close()
        End Try
    End Function

    ''' <summary>
    ''' Enter starts BackgroundWorker1 and hides the picker; RunWorkerAsync throws if the worker is
    ''' still busy from an earlier start.
    ''' </summary>
    Private Sub LoadPacking_KeyDown(sender As Object, e As KeyEventArgs) Handles LoadPacking.KeyDown
        If e.KeyCode = Keys.Enter Then
            BackgroundWorker1.RunWorkerAsync()

            Panel13.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same as pressing Enter, but this path also relabels Button4 to Update; the Enter path leaves
    ''' that caption unchanged.
    ''' </summary>
    Private Sub LoadPacking_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles LoadPacking.MouseDoubleClick
        BackgroundWorker1.RunWorkerAsync()

        Panel13.Visible = False
        Button4.Text = "Update"

    End Sub


End Class
