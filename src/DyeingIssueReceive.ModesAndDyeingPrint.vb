' Switches one form between four modes (yarn issue for dyeing, canvas yarn issue, yarn receive
' from dyeing and canvas receive) by changing labels, colours and which controls are shown
' whenever a mode radio button changes. ListView2 holds the item rows. Selecting a row copies its
' columns into the entry fields and stores its position in index_chg_qty, which the double-click
' edit panel and Button12 then use. Choosing a dyer in TextBox2 reloads the pass-number and
' programme lists from MySQL through the shared connection con. print_dyng fills an Excel template
' from order tables plus one sheet row per ListView2 item, then saves it under a time-stamped
' name.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Math

Partial Public Class DyeingIssueReceive
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Private len As List(Of String)
    ''' <summary>
    ''' print_dyng reads this list by ListView2 row position, so it needs an entry for every row in
    ''' ListView2 when a report is printed.
    ''' </summary>
    Private qnty_wast As List(Of String)


    ''' <summary>
    ''' Radio buttons 1, 5, 2 and 6 are tested in that order and only the first checked one is
    ''' applied. If none is checked, no control changes. The two issue modes also reload the order
    ''' and gate-pass lists through load_osno and load_gpno.
    ''' </summary>
    Public Function checkedchg()
        Dim a
        If (RadioButton1.Checked = True) Then
            Panel2.BackColor = Color.AliceBlue
            Label5.Text = "ORDER No"
            Label1.Text = ("YARN ISSUE FOR DYEING ")
            Label7.Text = ("Iss.Qnty.")
            txtactqnt.Visible = False
            Label24.Visible = False
            txtrt.Visible = False
            Label25.Visible = False
            txtpchno.Visible = False
            Label29.Visible = False
            load_osno()
            Button10.Visible = True
            Label22.Visible = True
            cmbcolr.Visible = True
            Label9.Visible = True
            DateTimePicker2.Visible = True
            Label10.Visible = False
            ComboBox3.Visible = True
            lblInvoice.Visible = True
            Label28.Visible = False
            ' The programme selector and its button are hidden for yarn issue and shown again in
            ' the receive branch below.
            cmbprogm.Visible = False
            Button22.Visible = False
            load_gpno()
        ElseIf (RadioButton5.Checked = True) Then
            Panel2.BackColor = Color.Honeydew
            Label5.Text = "ORDER No"
            Label1.Text = ("CANVAS YARN ISSUE")
            Label7.Text = ("Iss.Qnty.")
            txtactqnt.Visible = False
            Label24.Visible = False
            txtrt.Visible = False
            Label25.Visible = False
            load_osno()
            Button10.Visible = True
            Label22.Visible = True
            cmbcolr.Visible = True
            Label10.Visible = False
            ComboBox3.Visible = False
            load_gpno()
        ElseIf (RadioButton2.Checked = True) Then
            Label5.Text = "ORDER No"
            Label7.Text = ("Iss.Qnty.")
            Label1.Text = ("YARN RECEIVE FROM DYEING ")
            Label10.Visible = True
            ComboBox3.Visible = False
            lblInvoice.Visible = False
            txtactqnt.Visible = True
            Label24.Visible = True
            txtrt.Visible = True
            Label25.Visible = True
            txtpchno.Visible = True
            Label29.Visible = True
            Label9.Visible = False
            DateTimePicker2.Visible = False
            Label28.Visible = True
            cmbprogm.Visible = True
            Button22.Visible = True
        ElseIf (RadioButton6.Checked = True) Then
            Label5.Text = "Shade No"
            Label7.Text = ("Iss.Qnty.")
            Label1.Text = ("CANVAS RECEIVE")
            Label10.Visible = True
            ComboBox3.Visible = True
            txtactqnt.Visible = True
            Label24.Visible = True
            txtrt.Visible = True
            Label25.Visible = True
        End If
  End Function

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' Panel6 is opened here and closed by Button9 or Button13.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Panel6.Visible = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button gains its check and when it loses it, so txtosno
    ''' is shown again once another mode is chosen.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        checkedchg()
        If RadioButton2.Checked = True Then
            txtosno.Visible = False
        Else
            txtosno.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Resets the form by closing it and showing a new instance. ShowDialog blocks until that new
    ''' form closes, so the Focus call runs only after that.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Close()
        Dim c As New DyeingIssueReceive
        c.ShowDialog()
        c.Focus()
    End Sub

    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        ' Opens Panel7 to change the required quantity and shade of the row (applied by Button12).
        TextBox7.Text = ListView2.Items(index_chg_qty).Text
        ' The row comes from index_chg_qty, which ListView2_SelectedIndexChanged sets, rather than
        ' from the clicked position. TextBox6 gets column 3 and TextBox8 gets column 4.
        TextBox6.Text = ListView2.Items(index_chg_qty).SubItems(3).Text
        TextBox8.Text = ListView2.Items(index_chg_qty).SubItems(4).Text
        Panel7.Visible = True
        Panel7.BringToFront()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Try
            ' The entry fields are cleared first, so a mode with no branch below, or a row that
            ' fails to load, leaves them empty.
            cmbitm.Text = ""
            cmbsubitm.Text = ""
            txtrecqnt.Text = ""
            txtosno.Text = ""
            cmbcolr.Text = ""
            Dim qty As Decimal = 0
            ' When several rows are selected, the last index wins. If the selection is cleared,
            ' the loop does not run and index_chg_qty keeps the previous row.
            For Each h As Integer In ListView2.SelectedIndices
                index_chg_qty = h
            Next


            ' In issue mode the row is copied as it is: column 0 item, 1 sub-item, 3 quantity, 4
            ' colour.
            If RadioButton1.Checked = True Then
                cmbitm.Text = ListView2.Items(index_chg_qty).SubItems(0).Text
                cmbsubitm.Text = ListView2.Items(index_chg_qty).SubItems(1).Text
                txtrecqnt.Text = ListView2.Items(index_chg_qty).SubItems(3).Text
                cmbcolr.Text = ListView2.Items(index_chg_qty).SubItems(4).Text
            End If
            If RadioButton2.Checked = True Then
                Dim tqty As Decimal
                tqty = 0
                cmbitm.Text = ListView2.Items(index_chg_qty).SubItems(0).Text
                cmbsubitm.Text = ListView2.Items(index_chg_qty).SubItems(1).Text
                Try
                    ' The pending quantity is column 3 minus column 2, using implicit
                    ' string-to-number conversion. For example "50" and "12.5" give 37.500. Text
                    ' that is not numeric raises an error here, and the field is then left blank.
                    tqty = ListView2.Items(index_chg_qty).SubItems(3).Text - ListView2.Items(index_chg_qty).SubItems(2).Text
                    txtrecqnt.Text = Format(tqty, "0.000")
                Catch ex As Exception
                    txtrecqnt.Text = ""
                End Try
                ' Column 5 holds the order number, so selecting a received row also switches the
                ' order box to that row's order.
                cmbordno.Text = ListView2.Items(index_chg_qty).SubItems(5).Text
                Try
                    cmbcolr.Text = ListView2.Items(index_chg_qty).SubItems(4).Text
                    ' Column 4 is copied into both the colour box and txtosno. The inner Try lets
                    ' a row with fewer sub-items still keep the item and quantity already filled.
                    txtosno.Text = ListView2.Items(index_chg_qty).SubItems(4).Text
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the edited quantity and shade back into the row at index_chg_qty and mirrors them
    ''' into the entry fields, so the list and the fields agree.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If (TextBox6.Text = "") Then
            MsgBox("Please Enetr The Required Quantity", MsgBoxStyle.Information, "Qty Required")
        Else
            ListView2.Items(index_chg_qty).SubItems(3).Text = TextBox6.Text
            ListView2.Items(index_chg_qty).SubItems(4).Text = TextBox8.Text
            txtrecqnt.Text = ListView2.Items(index_chg_qty).SubItems(3).Text
            cmbcolr.Text = ListView2.Items(index_chg_qty).SubItems(4).Text
            Panel7.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Enter moves on to the item box; DateTimePicker1 and TextBox2 together form the start of the
    ''' entry key chain.
    ''' </summary>
    Private Sub TextBox2_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbitm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A new dyer reloads the pass numbers first and then the programme numbers; both queries read
    ''' TextBox2.Text.
    ''' </summary>
    Private Sub TextBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.SelectedIndexChanged
        lod_nam_add2()
        lodnmslp()
    End Sub

    ''' <summary>
    ''' Fills cmbprogm with the distinct gpno values issued to the dyer in TextBox2. ExecuteReader
    ''' runs before the Try, so a query failure is not caught here and passes to the caller.
    ''' </summary>
    Public Function lodnmslp()
        cmbprogm.Items.Clear()
        cmbprogm.AutoCompleteCustomSource.Clear()
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim qry As String
        qry = "select distinct(gpno) from dyngissu where dyrname=@dyrname"
        cmd = New MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
        reader = cmd.ExecuteReader
        Try
            Do While reader.Read = True
                cmbprogm.Items.Add(reader.GetValue(0))
                cmbprogm.AutoCompleteCustomSource.Add(reader.GetValue(0))
            Loop
            ' The reader is closed on both paths because a MySQL connection allows only one open
            ' data reader at a time, and the next query on con would fail otherwise.
            reader.Close()
        Catch ex As Exception
            reader.Close()
        End Try
    End Function


    Public Function lod_nam_add2()

        Dim reader8 As MySqlDataReader

        Try
            ComboBox3.Items.Clear()
            ComboBox3.AutoCompleteCustomSource.Clear()
            Dim cmd8 As MySqlCommand
            Dim qry8 As String
            ' Fills ComboBox3 with the distinct pass numbers (pchno) for the dyer in TextBox2.
            qry8 = "select distinct(pchno) from dyrrawmaterial where dyrname =@dyrname"
            cmd8 = New MySqlCommand(qry8, con)
            cmd8.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            reader8 = cmd8.ExecuteReader

            Do While reader8.Read = True

                ' GetString raises on a NULL pchno, which jumps to the Catch and leaves the list
                ' filled only up to that row.
                ComboBox3.Items.Add(reader8.GetString(0))
                ComboBox3.AutoCompleteCustomSource.Add(reader8.GetString(0))
            Loop
            reader8.Close()
        Catch ex As Exception
            ' reader8 is still Nothing if the command failed before ExecuteReader returned, so it
            ' is tested before closing.
            If reader8 IsNot Nothing Then reader8.Close()
            Try
                reader8.Close()
            Catch ex1 As Exception

            End Try
        End Try
    End Function

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' Double-clicking the issued list hides it; its contents stay loaded until Button14 fetches
    ''' them again.
    ''' </summary>
    Private Sub ListView5_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView5.MouseDoubleClick
        ListView5.Visible = False
    End Sub

    Private Sub ListView5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView5.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The template opens with Excel visible, so the user watches it fill. Rows 1 to 2 get the
    ''' company heading, rows 6 to 7 the order details, and items start at row 10. The function sets
    ''' no return value.
    ''' </summary>
    Public Function print_dyng() As Boolean
        Dim xlApp As New Excel.Application
        Dim wBook As Excel.Workbook
        Dim wSheet As Excel.Worksheet
        wBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\dyeingreq.xls")
        wSheet = wBook.Worksheets("sheet1")
        xlApp.Application.Visible = True
        Dim row As Integer = 10
        Dim i As Integer = 0
        Dim qty As Double = 0
        wSheet.Cells(1, 1) = CompanyNam
        wSheet.Cells(2, 1) = CompanyAddress1
        Dim cmd As New MySqlCommand
        Dim reader As MySqlDataReader
        Dim qry As String
        Try
            qry = "select * from ordersheet where osno=@osno "
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
            reader = cmd.ExecuteReader
            ' Only the first ordersheet row is used. Its fields 2, 1 and 9 go to B6, G6 and G7,
            ' and the order number goes to B7.
            Do While reader.Read = True
                wSheet.Cells(6, 2) = reader.GetString(2)
                wSheet.Cells(6, 7) = reader.GetString(1)
                wSheet.Cells(7, 2) = cmbordno.Text
                wSheet.Cells(7, 7) = reader.GetString(9)
                Exit Do
            Loop
            reader.Close()
        Catch
            ' reader has no value until the first ExecuteReader succeeds, so the Nothing test
            ' keeps the Catch from failing on its own.
            If reader IsNot Nothing Then reader.Close()
        End Try

        '----------------------------------------odr manager --------------------------------------------'

        Try
            qry = "select distinct(productionmmanager) from orderoptions where osno=@osno "
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
            reader = cmd.ExecuteReader
            ' There is no Exit Do here, so when an order has several distinct production managers
            ' the last one read ends up in D7.
            Do While reader.Read = True
                wSheet.Cells(7, 4) = reader.GetString(0)
            Loop
            reader.Close()
        Catch
            If reader IsNot Nothing Then reader.Close()
        End Try

        '------------------------------------len --------------------------------------------------------'

        Try
            qry = "select distinct(len) from ordersheet where osno=@osno "
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
            reader = cmd.ExecuteReader
            Do While reader.Read = True
                ' As with the manager, the last distinct len value read is the one left in D6.
                wSheet.Cells(6, 4) = reader.GetString(0)
            Loop
            reader.Close()
        Catch
            If reader IsNot Nothing Then reader.Close()
        End Try
        ' One sheet row per ListView2 item, in list order, starting at row 10; row is advanced
        ' once at the end of each pass.
        For cnt As Integer = 0 To ListView2.Items.Count - 1
            Dim click As Boolean = False
            Dim drate As Boolean = False
            Try
                ' The material code goes to column A and the dyeing rate to column F. Blank values
                ' are skipped, so the template cell keeps its own content.
                qry = "select distinct(code),dyeingrate from materials where material=@material and submaterial=@submaterial "
                cmd = New MySqlCommand(qry, con)
                cmd.Parameters.AddWithValue("@material", ListView2.Items(cnt).Text)
                cmd.Parameters.AddWithValue("@submaterial", ListView2.Items(cnt).SubItems(1).Text)
                reader = cmd.ExecuteReader
                Do While reader.Read = True
                    click = True
                    If reader.GetString(0) <> "" Then
                        wSheet.Cells(row, 1) = reader.GetString(0)
                    End If
                    If reader.GetString(1) <> "" Then
                        wSheet.Cells(row, 6) = reader.GetString(1)
                    End If
                Loop
                reader.Close()
            Catch
                If reader IsNot Nothing Then reader.Close()
            End Try
            wSheet.Cells(row, 2) = " " & ListView2.Items(cnt).Text
            wSheet.Cells(row, 3) = " " & ListView2.Items(cnt).SubItems(1).Text
            ' Column D gets the colour or shade from sub-item 4. The next query looks up that
            ' colour's code for column E and keeps only the first match.
            wSheet.Cells(row, 4) = ListView2.Items(cnt).SubItems(4).Text

            Try
                qry = "select distinct(code) from color_code where color=@color "
                cmd = New MySqlCommand(qry, con)
                cmd.Parameters.AddWithValue("@color", ListView2.Items(cnt).SubItems(4).Text)
                reader = cmd.ExecuteReader
                Do While reader.Read = True
                    wSheet.Cells(row, 5) = reader.GetString(0)
                    Exit Do
                Loop
                reader.Close()

            Catch
                If reader IsNot Nothing Then reader.Close()
            End Try

            ' Column G gets this row's entry from qnty_wast. This access is outside any Try, so a
            ' shorter list raises an exception out of print_dyng before the workbook is saved.
            wSheet.Cells(row, 7) = qnty_wast(cnt)

            ' Column H gets the required quantity, the value edited through Panel7.
            wSheet.Cells(row, 8) = ListView2.Items(cnt).SubItems(3).Text

            Try
                ' Sub-item 4 is used as the lot number together with material and sub-material,
                ' and the first stock quantity found goes to column I.
                qry = "select distinct(quantity) from materials2 where lotno=@lotno and material=@material and submaterial=@submaterial "
                cmd = New MySqlCommand(qry, con)
                cmd.Parameters.AddWithValue("@lotno", ListView2.Items(cnt).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@material", ListView2.Items(cnt).Text)
                cmd.Parameters.AddWithValue("@submaterial", ListView2.Items(cnt).SubItems(1).Text)
                reader = cmd.ExecuteReader
                Do While reader.Read = True
                    wSheet.Cells(row, 9) = reader.GetString(0)
                    Exit Do
                Loop
                reader.Close()
            Catch
                If reader IsNot Nothing Then reader.Close()
            End Try
            row = row + 1

        Next
        ' A dashed line across columns A to F closes the item block directly under the last item
        ' row.
        wSheet.Cells(row, 1) = "----------------------------------------------------"
        wSheet.Cells(row, 2) = "----------------------------------------------------"
        wSheet.Cells(row, 3) = "----------------------------------------------------"
        wSheet.Cells(row, 4) = "----------------------------------------------------"
        wSheet.Cells(row, 5) = "----------------------------------------------------"
        wSheet.Cells(row, 6) = "----------------------------------------------------"
        row = row + 2
        Try
            ' The file name uses d_M_yyyy H_m with no leading zeros and a 24-hour hour; for
            ' example day 5, month 3, hour 14, minute 7 gives 5_3_yyyy 14_7.
            wBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Mat_Req_" & Format(DateTime.Now, "d_M_yyyy H_m"))
            ' The COM objects are released on both the success and failure paths. Quit is never
            ' called, so Excel stays open showing the workbook.
            releaseObject(xlApp)
            releaseObject(wBook)
            releaseObject(wSheet)
        Catch e As Exception
            MsgBox("The report could not be saved: " & e.Message, MsgBoxStyle.Critical, "Save Failed")
            releaseObject(xlApp)
            releaseObject(wBook)
            releaseObject(wSheet)
        End Try
    End Function
    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's reference count on the Excel object. The
    ''' Finally runs GC.Collect on every call, whether or not the release succeeded.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As System.Exception
            obj = Nothing

        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' The button caption doubles as the toggle state: "Show Issued" loads and shows the list, and
    ''' any other caption hides it. Both need an order number.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If cmbordno.Text = "" Then
            MsgBox("Please select Order No", MsgBoxStyle.Information, "Order No. Required")

        Else
            If Button14.Text = "Show Issued" Then
                Button14.Text = "Hide"
                ListView5.Visible = True
                Dim i As Integer = 0
                Dim reader1 As MySqlDataReader
                Try
                    ListView5.Items.Clear()
                    Dim qry As String
                    ' Each dyngissu row for the order becomes one ListView5 item, with fields 3,
                    ' 4, 5, 2 and 1 as its columns. i tracks the index of the item just added so
                    ' its sub-items attach to it.
                    qry = "select * from dyngissu where osno=@osno"
                    Dim cmd As MySqlCommand = New MySqlCommand(qry, con)
                    cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
                    reader1 = cmd.ExecuteReader
                    Do While reader1.Read = True
                        ListView5.Items.Add(reader1.GetString(3))
                        ListView5.Items(i).SubItems.Add(reader1.GetString(4))
                        ListView5.Items(i).SubItems.Add(reader1.GetString(5))
                        ListView5.Items(i).SubItems.Add(reader1.GetString(2))
                        ListView5.Items(i).SubItems.Add(reader1.GetString(1))
                        i = i + 1
                    Loop
                    reader1.Close()
                Catch ex As Exception
                    Try
                        ' A NULL field makes GetString raise, which stops loading and leaves the
                        ' rows read so far in the list.
                        reader1.Close()
                    Catch ex1 As Exception

                    End Try
                End Try
            Else
                Button14.Text = "Show Issued"
                ListView5.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The report is built from cmbordno.Text, so printing is refused until an order number is
    ''' chosen.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If cmbordno.Text = "" Then
            MsgBox("Please Select IPONO.")
        Else
            print_dyng()
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim c As New Material_Purchase_and_Issue_Report
        c.ShowDialog()
        c.Focus()
    End Sub

    ''' <summary>
    ''' The dialog is modal, so load_material runs only after it closes, and any material just
    ''' created then appears in the list.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim c As New Creatematerial
        c.ShowDialog()
        c.Focus()
        load_material()

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub DateTimePicker1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub


    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves from the actual quantity to the rate, and from the rate to Button1; the next
    ''' step lives in txtrt_KeyDown.
    ''' </summary>
    Private Sub txtactqnt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtactqnt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrt.Focus()
        End If
    End Sub

    Private Sub txtactqnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtactqnt.TextChanged

    End Sub

    ''' <summary>
    ''' Before reopening, the checked mode is stored in rbutn: canvas yarn issue 4, canvas receive
    ''' 3, yarn issue 2, yarn receive 0. If no mode is checked, the form closes and no new one
    ''' opens.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Me.Close()
        If RadioButton5.Checked = True Then
            rbutn = 4
            Dim c As New DyeingIssueReceive
            c.ShowDialog()
            c.Focus()
        ElseIf RadioButton6.Checked = True Then
            rbutn = 3
            Dim c As New DyeingIssueReceive
            c.ShowDialog()
            c.Focus()

        ElseIf RadioButton1.Checked = True Then
            rbutn = 2
            Dim c As New DyeingIssueReceive
            c.ShowDialog()
            c.Focus()


        ElseIf RadioButton2.Checked = True Then
            rbutn = 0
            Dim c As New DyeingIssueReceive
            c.ShowDialog()
            c.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs after checkedchg on both check and uncheck, but the extra layout applies only while
    ''' this button is checked. It hides the issue-only controls and reloads the sub-material and
    ''' gate-pass lists.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Dim a
        checkedchg()
        If RadioButton6.Checked = True Then
            Panel2.BackColor = Color.Lavender
            ListView5.Visible = False
            load_Cmbsubmat()
            Button10.Visible = False
            Label22.Visible = False
            cmbcolr.Visible = False
            Button14.Visible = False
            Button15.Visible = False

            Label1.Text = ("CANVAS RECEIVE")
            txtactqnt.Visible = True
            Label24.Visible = True

            Label10.Visible = True
            ComboBox3.Visible = True
            load_gpno()

        End If

    End Sub

    ''' <summary>
    ''' There is no Checked test here, so the title is set both when this button gains its check and
    ''' when it loses it.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        checkedchg()
        Label1.Text = ("CANVAS YARN ISSUE")
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim c As New twistng_dyng_report
        c.ShowDialog()
        c.Focus()
    End Sub

    Private Sub txtrt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrt.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

    Private Sub txtrt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrt.TextChanged

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim c As New Contractor
        c.ShowDialog()
        c.Focus()
    End Sub

    Private Sub TextBox9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtremark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremark.SelectedIndexChanged

    End Sub

    Private Sub txtremark_SystemColorsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremark.SystemColorsChanged

    End Sub

    Private Sub txtosno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtosno.LostFocus


    End Sub

    Private Sub txtosno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtosno.TextChanged


    End Sub



    ''' <summary>
    ''' The programme number typed or picked in cmbprogm is what show_prog_issue lists when Enter is
    ''' pressed.
    ''' </summary>
    Private Sub cmbprogm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbprogm.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the programme box lists the issued items of the chosen programme.
            show_prog_issue()
        End If
    End Sub


End Class
