' Fills a packing-list Excel template from the database and the PackingList view, and handles the
' form's entry and save actions. Entering a carpet number looks it up in the stocks list and, if
' it is not there, in packingdetail. Checking Onlysiz instead opens Panel15, whose save inserts
' carpetno and purchase rows before adding the carpet to the list. Button16 writes the whole list
' under a new packing list number. Shared form fields link these steps: chkd makes the panel's
' lookups load once, cAREA carries each row's area, and totalCartons and totalpcs feed the total
' labels.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Reflection.MethodInfo
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the header and info of packing list packingno into the template, then one block per
    ''' PackingList item from row 19, and a totals row after the last item. Excel is left visible,
    ''' and a timestamped copy is saved.
    ''' </summary>
    Public Function prnt_toexcl2()
        Dim xlapp As New Excel.Application
        Dim xlwb As Excel.Workbook
        Dim xlws As Excel.Worksheet
        ' The template is opened outside any Try, so a missing file ends the method with an
        ' exception before any cell is written.
        xlwb = xlapp.Workbooks.Open(Windows.Forms.Application.StartupPath + "\Common Files\ReportToExcel\Packing Listmc.xls")
        xlws = xlwb.Worksheets("sheet1")
        Dim cmd2 As New MySqlCommand
        Dim sql As String 'this string contains all the necessary sql statement
        Dim dr As MySqlDataReader
        Dim n, nn, i, m, j As Integer
        Dim n1, m2 As String
        Dim m1 As Double
        sql = "select * from packinggeneral where packingListNo=@packingno"
        cmd2 = New MySqlCommand(sql, con)
        cmd2.Parameters.AddWithValue("@packingno", packingno)
        dr = cmd2.ExecuteReader
        Try

            ' Columns are read by position from select *, so the cell mapping depends on the
            ' table's column order. If several rows match, the last row's values stay in the
            ' cells.
            While dr.Read()
                xlws.Cells(3, 5) = dr.GetString(1) + "  Dt. " + dr.GetString(3)
                xlws.Cells(5, 5) = dr.GetString(2) + "  Dt. " + dr.GetString(4)
            End While
        Catch ex As Exception
        Finally
            dr.Close()
        End Try

        sql = "select * from packinginfo where packingListNo=@packingno"
        cmd2 = New MySqlCommand(sql, con)
        cmd2.Parameters.AddWithValue("@packingno", packingno)
        dr = cmd2.ExecuteReader

        Try
            While dr.Read()
                ' The multiline TextBox only splits a stored field into its lines. Each line goes
                ' into its own cell, going down from the start cell.
                Dim x = New System.Windows.Forms.TextBox
                x.Multiline = True
                x.Text = dr.GetString(2)
                For k As Integer = 0 To x.Lines.Length - 1
                    xlws.Cells(3 + k, 1) = x.Lines(k)
                Next
                x.Text = dr.GetString(4)
                For k As Integer = 0 To x.Lines.Length - 1
                    xlws.Cells(9 + k, 1) = x.Lines(k)
                Next
                x.Text = dr.GetString(3)
                For k As Integer = 0 To x.Lines.Length - 1
                    xlws.Cells(9 + k, 5) = x.Lines(k)
                Next
                xlws.Cells(14, 3) = dr.GetString(11)
                xlws.Cells(14, 5) = dr.GetString(9)
                xlws.Cells(14, 7) = dr.GetString(10)
                xlws.Cells(16, 1) = dr.GetString(16)
                xlws.Cells(16, 3) = dr.GetString(17)
                xlws.Cells(16, 6) = dr.GetString(18)
            End While
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
        Dim k1 As Integer
        n = 0
        i = 0
        m = 1
        j = 0
        nn = 0
        m1 = 0
        ' Item rows start at sheet row 19. k1 always points at the next free row.
        k1 = 19
        For k As Integer = 0 To PackingList.Items.Count - 1
            If k = 0 Then
                nn = nn + 1
                ' i keeps the previous item's first column as an Integer. A repeat blanks column 1
                ' and is counted in nn.
                i = PackingList.Items(k).SubItems(0).Text
                xlws.Cells(k1, 1) = PackingList.Items(k).SubItems(0).Text
            Else
                If i = CDbl(PackingList.Items(k).SubItems(0).Text) Then
                    xlws.Cells(k1, 1) = ""
                    nn = nn + 1
                Else
                    i = PackingList.Items(k).SubItems(0).Text
                    xlws.Cells(k1, 1) = PackingList.Items(k).SubItems(0).Text
                End If
            End If
            If RadioButton1.Checked = True Then
                xlws.Cells(k1, 2) = PackingList.Items(k).SubItems(5).Text
            End If
            ' A heading row with SubItems(1) and SubItems(2) is inserted for the first item and
            ' whenever that pair changes. For items with pairs A/B, A/B and A/C, the rows are: 19
            ' heading, 20 and 21 details, 22 heading, 23 detail, and 24 Total.
            If k = 0 Then
                ' The leading apostrophe makes Excel keep the heading as text rather than
                ' converting it to a number or date.
                xlws.Cells(k1, 1) = "'" + PackingList.Items(k).SubItems(1).Text + " " + PackingList.Items(k).SubItems(2).Text
                n1 = PackingList.Items(k).SubItems(1).Text
                m2 = PackingList.Items(k).SubItems(2).Text
                k1 = k1 + 1
            Else
                If n1 = PackingList.Items(k).SubItems(1).Text And m2 = PackingList.Items(k).SubItems(2).Text Then
                Else
                    xlws.Cells(k1, 1) = "'" + PackingList.Items(k).SubItems(1).Text + " " + PackingList.Items(k).SubItems(2).Text
                    n1 = PackingList.Items(k).SubItems(1).Text
                    m2 = PackingList.Items(k).SubItems(2).Text
                    k1 = k1 + 1
                End If
            End If
            ' The detail row is written at k1. This is the row after a new heading, or the row
            ' where column 1 was set above, which is overwritten here.
            xlws.Cells(k1, 1) = PackingList.Items(k).SubItems(3).Text
            xlws.Cells(k1, 3) = PackingList.Items(k).SubItems(13).Text
            xlws.Cells(k1, 4) = PackingList.Items(k).SubItems(8).Text
            xlws.Cells(k1, 5) = PackingList.Items(k).SubItems(4).Text
            ' Column 9 gets i, the integer value of this item's first column as tracked above.
            xlws.Cells(k1, 9) = i
            xlws.Cells(k1, 6) = 1
            xlws.Cells(k1, 7) = 1
            j = j + 1
            Dim xx1 As String = PackingList.Items(k).SubItems(14).Text
            Dim xx As String = PackingList.Items(k).SubItems(4).Text
            ' The unit code in SubItems(14) picks the unit for calculateArea. It is the first
            ' letter of the length type, the same code btnpanelSave_Click stores from cmbln.
            If xx1 = "M" Then
                calculateArea(xx, "Meter")
            Else
                If xx1 = "F" Then
                    calculateArea(xx, "Feet")
                Else
                    If xx1 = "Y" Then
                        calculateArea(xx, "Yard")
                    End If
                End If
            End If
            ' cAREA is not reset here. For a code other than M, F or Y, the row shows whatever
            ' cAREA held before, and m1 adds that value again.
            xlws.Cells(k1, 8) = Format(cAREA, "0.00")
            ' An item with fewer than 17 subitems throws on SubItems(16). In that case the cell
            ' gets "-".
            Try
                xlws.Cells(k1, 10) = PackingList.Items(k).SubItems(16).Text
            Catch ex As Exception
                xlws.Cells(k1, 10) = "-"
            End Try
            m = m + 1

            k1 = k1 + 1
            m1 = m1 + cAREA
        Next
        ' The totals row sits right after the last detail row. j counts the items and m1 sums
        ' their areas; three items of 2.50 give "Pcs  3" and "Area:7.50".
        xlws.Cells(k1, 3) = "Total"
        xlws.Cells(k1, 6) = "Pcs  " & j
        xlws.Cells(k1, 8) = "Area:" & Format(m1, "0.00")
        ' Excel is made visible before saving and is never closed here, so the user keeps the
        ' filled workbook open.
        xlapp.Application.Visible = True

        Try
            ' The file name is built from the current time. A failed save is ignored, which leaves
            ' the workbook open but unsaved.
            xlwb.SaveAs(Windows.Forms.Application.StartupPath + "\Common Files\XL_report\packing_" & Format(Date.Now, "HH_mm_ss_dd_yyyy"))
        Catch ex As Exception

        End Try
        releaseObject(xlapp)
        releaseObject(xlwb)
        releaseObject(xlws)
    End Function
    ''' <summary>
    ''' Appends every distinct contractor id to txtnameid's items and its autocomplete list. Each
    ''' call appends again, so Onlysiz_CheckedChanged calls it only once, behind chkd.
    ''' </summary>
    Public Function aoto_nam()
        Dim cmd As MySqlCommand
        Dim sql As String
        Dim dr As MySqlDataReader
        sql = "select distinct(cid) from contractor order by cid "
        cmd = New MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While (dr.Read() = True)
            txtnameid.Items.Add(dr.GetString(0))
            txtnameid.AutoCompleteCustomSource.Add(dr.GetString(0))
        End While
        dr.Close()
    End Function
    ''' <summary>
    ''' Suggests the next carpet number in txtcarpetno from the last value in the carpetno table.
    ''' </summary>
    Public Function auto_crptno()
        Dim crptno2 As String
        Dim cmd As MySqlCommand
        Dim sql As String
        Dim crpno, i, j, k, l1 As Integer
        Dim m As String = ""
        Dim ca As String
        Dim dr As MySqlDataReader
        ' The values are returned in numeric order, so the loop keeps the largest number last.
        sql = "select distinct(carpetno) from carpetno order by carpetno+0, carpetno"
        cmd = New MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        j = 0
        ' Only the last row read is kept. In MySQL, carpetno+0 sorts a non-numeric value such as
        ' "A5" as 0, so values 99, 100 and A5 are read as A5, 99, 100, and crptno2 ends as "100".
        While dr.Read() = True
            i = 0
            m = ""
            crptno2 = dr.GetValue(0)
        End While
        dr.Close()
        l1 = Len(crptno2)
        For k = 1 To l1
            ca = Mid(crptno2, k, 1)
            If ca = vbNullString Then

            ElseIf IsNumeric(ca) Then
                crpno = ca
                i = i * 10
            Else

            End If
            If Not IsNumeric(ca) Then
                If Mid(crptno2, k, 1) <> "" Then
                    m = m & ca
                End If
            End If
        Next
        If i > j Then
            j = i

        End If
        Try
            ' A numeric last value is incremented: "100" becomes 101. A value that CDbl cannot
            ' convert is shown unchanged.
            txtcarpetno.Text = CDbl(crptno2) + 1
        Catch ex As Exception
            txtcarpetno.Text = crptno2
        End Try
        k = j
    End Function
    ''' <summary>
    ''' Sets txtchallan to one more than the largest numeric challan in purchase. Any failure clears
    ''' the box and shows an error message.
    ''' </summary>
    Public Function SetNextChallan() As Boolean
        Try
            Dim maxi, i, cno As Integer
            Dim dr As MySqlDataReader
            Dim sql As String
            maxi = 0
            sql = "select challan from purchase"
            Try
                Dim cmd As MySqlCommand
                cmd = New MySqlCommand(sql, con)
                dr = cmd.ExecuteReader
                While dr.Read() = True
                    ' A challan that is not a number, or is null, is not counted.
                    If Not IsNumeric(dr.GetValue(0)) Then Continue While
                    cno = dr.GetValue(0)
                    ' maxi starts at 0, so negative challans never win. Challans "7", "12" and
                    ' "abc" give 13, and an empty purchase table gives 1.
                    If cno < maxi Then
                    Else
                        maxi = cno
                    End If
                End While
                txtchallan.Text = maxi + 1
                dr.Close()

            Catch ex As Exception
                dr.Close()
                txtchallan.Text = ""
                ' The rethrow sends the error to the outer Catch, which shows the message after
                ' the reader has been closed and the box cleared.
                Throw
            End Try
        Catch ex As Exception
            MsgBox("Error in challan number", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Shows the without-stock entry panel. The carpet number, contractor list and challan are
    ''' loaded only on the first check, then chkd stays set, so later checks only show the panel.
    ''' </summary>
    Private Sub Onlysiz_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Onlysiz.CheckedChanged
        If Onlysiz.Checked = True Then
            Panel15.Visible = True
            If chkd = False Then
                auto_crptno()
                aoto_nam()
                Call SetNextChallan()
                chkd = True
            End If
        Else
            Panel15.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Packing without stock: the carpet entered with Panel15 is bought (its carpet number, a
    ''' purchase row and the lookup values) and put on the packing list.
    ''' </summary>
    Private Sub btnpanelSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpanelSave.Click
        ' Panel values are copied into the main entry fields first, so the empty-field check below
        ' and the later list steps read what the panel holds.
        txtsize.Text = txtsizz.Text
        txtlen.Text = cmbln.Text
        txtRate.Text = txtratt.Text
        txtOrderNo.Text = TextBox4.Text
        Txtchgordr.Text = TextBox4.Text
        If txtBaleNo.Text = "" Or txtcarpetno.Text = "" Or txtquality.Text = "" Or txtdesign.Text = "" Or txtcolor.Text = "" Or txtsize.Text = "" Or txtnameid.Text = "" Then
            MsgBox("Some fields are empty", MsgBoxStyle.Exclamation, "Empty Fields Error!")
            Exit Sub
        End If
        Try
            ' The carpetno row is inserted first. If this insert fails, the purchase insert is not
            ' attempted.
            Dim cmd As New MySqlCommand("insert into carpetno values(@carpetno)", con)
            cmd.Parameters.AddWithValue("@carpetno", txtcarpetno.Text)
            cmd.ExecuteNonQuery()
            cmd = New MySqlCommand("insert into purchase values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16)", con)
            ' The values are positional and must follow the purchase table's column order. The
            ' length-type code is the first letter of cmbln, such as "M" for a text starting with
            ' M.
            Dim values() As String = {TextBox4.Text, cmbdat.Text, txtchallan.Text, txtcarpetno.Text, txtnameid.Text, txtquality.Text, txtdesign.Text, _
                    txtsizz.Text, txtcolor.Text, txtratt.Text, Microsoft.VisualBasic.Left(cmbln.Text, 1), "0", txtshape.Text, "", "0", cmbyearcod.Text, ""}
            ' Parameter names @p0 to @p16 are built from the array index, so adding a value also
            ' needs a matching placeholder in the insert text.
            For p As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & p, values(p))
            Next
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any exception from either insert shows this message and stops the click.
            MsgBox("Carpet No. Already Exists.", MsgBoxStyle.Exclamation, "Save Error!")
            Exit Sub
        End Try
        distinctQDSCS()
        labelNoOfCarton.Text = 1
        labLengthType.Text = Microsoft.VisualBasic.Left(cmbln.Text, 1)
        Labeltno.Text = ""
        LoadInPackingList()
        ' The total labels are refreshed from totalCartons and totalpcs once LoadInPackingList has
        ' run.
        labTotalNoOfCartons.Text = totalCartons
        labTotalPcs.Text = totalpcs
        txtsno.Text = Val(txtsno.Text) + 1
        ' The number just inserted is now the last in carpetno, so a saved 101 leads to a
        ' suggested 102.
        auto_crptno()
    End Sub

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub byrcod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles byrcod.KeyDown
        ' Enter moves focus to Button4.
        If e.KeyCode = Keys.Enter Then
            Button4.Focus()
        End If
    End Sub

    Private Sub byrcod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles byrcod.SelectedIndexChanged

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' The invoice form opens modally. Focus is called only after it has closed.
        Dim nvc As New Invice
        nvc.ShowDialog()
        nvc.Focus()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        Dim flagNew As Boolean

        ' Buyer code is checked first, then company. Only one message is shown per click.
        If cmbBuyerCode.Text = "" Then
            MsgBox("Please Enter Byer Code No", MsgBoxStyle.Information)
            cmbBuyerCode.Focus()
        ElseIf cmbcomp.Text = "" Then

            MsgBox(" Please Select Company ", MsgBoxStyle.Information)
            cmbcomp.Focus()
        Else
            Dim sql As String
            sql = "select packinglistno from packinggeneral where packinglistno=@pakno"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@pakno", txtpakno.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            ' Any matching row in packinggeneral means the packing list number is taken.
            flagNew = True
            While dr.Read
                flagNew = False
            End While
            dr.Close()
            ' tableSelection runs before the duplicate check can exit, so it also runs when the
            ' save is refused.
            Call tableSelection()
            If flagNew = True Then
            Else
                MsgBox("Please choose other Packing List No", MsgBoxStyle.Exclamation, "Save Error!")
                Exit Sub
            End If

            ' An empty list and a No answer both end the click without writing.
            If PackingList.Items.Count = 0 Then
                MsgBox("Packing List Empty", MsgBoxStyle.Exclamation, "Empty!")
            ElseIf MsgBox("Are you want to Save ?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
                Exit Sub
            Else
                ' General data, then info, then detail is saved in one transaction. The sequence
                ' stops at the first failure, and rows written by earlier steps are rolled back, so
                ' the same packing list number can be saved again.
                Dim tr As MySqlTransaction = con.BeginTransaction()
                Try
                    saveGeneralPackingData()
                Catch ex As Exception
                    tr.Rollback()
                    MsgBox("Error While Saving Data of Packing General", MsgBoxStyle.Exclamation, "Error!")
                    Exit Sub
                End Try

                Try
                    savePackingInfoData()
                Catch ex As Exception
                    tr.Rollback()
                    MsgBox("Error While Saving Data of Packing Info", MsgBoxStyle.Exclamation, "Error!")
                    Exit Sub
                End Try

                Try
                    savePackingDetailData()
                Catch ex As Exception
                    tr.Rollback()
                    MsgBox("Error While Saving Data of Packing Detail", MsgBoxStyle.Exclamation, "Error!")
                    Exit Sub
                End Try
                tr.Commit()

                MsgBox("Successfully Saved", MsgBoxStyle.Information, "Saved")
                ' The form is cleared only after a commit. After a rollback, the entered list
                ' stays for another try.
                clearData()
                PackingList.Items.Clear()
                labTotalNoOfCartons.Text = 0
                labTotalPcs.Text = 0

            End If
        End If
    End Sub

    Private Sub Panel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint

    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This handles a carpet number typed in stock mode. With Onlysiz checked, the only effect is
    ''' moving focus on Enter.
    ''' </summary>
    Private Sub txtcarpetno_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcarpetno.KeyDown

        If Not (Onlysiz.Checked) Then
            If e.KeyCode = Keys.Enter Then
                Dim n As String
                Dim flag As Boolean = False
                n = False
                Labeltno.Text = ""
                n = False
                TextBox1.Text = 1
                ' The stock list is searched linearly on its first column. The first match copies
                ' its fields into the entry boxes and ends the search.
                For i As Integer = 0 To stocks.Items.Count - 1
                    If stocks.Items(i).SubItems(0).Text = txtcarpetno.Text Then
                        n = True
                        If Onlysiz.Checked Then
                            txtcarpetno.Text = stocks.Items(i).SubItems(0).Text
                            txtquality.Text = stocks.Items(i).SubItems(1).Text
                            txtdesign.Text = stocks.Items(i).SubItems(2).Text
                            txtcolor.Text = stocks.Items(i).SubItems(3).Text
                            txtsize.Text = stocks.Items(i).SubItems(4).Text
                            txtshape.Text = stocks.Items(i).SubItems(8).Text
                            txtGrWt.Text = 0.0
                            txtWt.Text = 0.0
                            txtOrderNo.Text = stocks.Items(i).SubItems(6).Text
                            Txtchgordr.Text = stocks.Items(i).SubItems(6).Text
                            labelNoOfCarton.Text = 1
                            LabelQuantity.Text = 1
                            labLengthType.Text = stocks.Items(i).SubItems(7).Text
                            Labeltno.Text = stocks.Items(i).SubItems(9).Text
                            txtquality.Focus()
                        Else
                            txtcarpetno.Text = stocks.Items(i).SubItems(0).Text
                            txtquality.Text = stocks.Items(i).SubItems(1).Text
                            txtdesign.Text = stocks.Items(i).SubItems(2).Text
                            txtcolor.Text = stocks.Items(i).SubItems(3).Text
                            txtsize.Text = stocks.Items(i).SubItems(4).Text
                            txtshape.Text = stocks.Items(i).SubItems(8).Text
                            txtGrWt.Text = 0.0
                            txtWt.Text = 0.0
                            txtOrderNo.Text = stocks.Items(i).SubItems(6).Text
                            Txtchgordr.Text = stocks.Items(i).SubItems(6).Text
                            labelNoOfCarton.Text = 1
                            LabelQuantity.Text = 1
                            labLengthType.Text = stocks.Items(i).SubItems(7).Text
                            Labeltno.Text = stocks.Items(i).SubItems(9).Text
                            txtquality.Focus()
                            Exit For
                        End If
                    End If
                Next
                ' A carpet not in stock is looked up in packingdetail to report where it was
                ' already packed.
                If n = False Then
                    Dim sql As String = "select distinct(PackingListNo),BaleNo from packingdetail where CarpetNo=@carpetno"
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@carpetno", txtcarpetno.Text)
                    Dim dr As MySqlDataReader
                    dr = cmd.ExecuteReader
                    Try
                        While dr.Read
                            flag = True
                            ' Exit While limits the message to the first matching packing list and
                            ' bale.
                            MsgBox("This Carpet No Is Already Packed In Bale No " & " " & dr.GetString(1) & " " & " And Packing List No is " & " " & dr.GetString(0), MsgBoxStyle.OkOnly)
                            txtcarpetno.Focus()
                            Panel15.Visible = False
                            Exit While
                        End While
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error!")
                    Finally
                        dr.Close()
                    End Try
                End If
                ' "Not Exists" is shown only for a carpet that is neither in stock nor already
                ' packed.
                If n = False Then
                    ' flag is set only by a packingdetail match, so this message needs both
                    ' searches to miss.
                    If flag = False Then
                        MsgBox("This Carpet No. Not Exists.", MsgBoxStyle.Critical, "Not Exists")
                    End If
                Else
                    ' A stock match hides the without-stock panel and enables the action buttons.
                    Panel15.Visible = False
                    Button8.Enabled = True
                    Button4.Enabled = True
                    txtquality.Focus()
                End If
                n = False
            End If
        End If

        ' Enter moves focus to txtquality in both modes, including after the messages above.
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If

    End Sub

    Private Sub txtcarpetno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarpetno.LostFocus
        ' txtcno mirrors the carpet number when the box loses focus and when an item is picked.
        txtcno.Text = txtcarpetno.Text
    End Sub

    Private Sub txtcarpetno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcarpetno.SelectedIndexChanged
        txtcno.Text = txtcarpetno.Text
    End Sub

    Private Sub rdFinishedStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdFinishedStock.Click
        ' The stock list is cleared first, so the reload starts from an empty list.
        stocks.Items.Clear()
        loddatastk()
    End Sub
End Class
