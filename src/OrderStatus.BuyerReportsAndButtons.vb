' Builds Excel reports for a buyer's order sheets from MySQL and routes the form's print buttons
' to the matching report. Each report opens an .xls template under the startup folder and fills
' its first sheet row by row from queries on the connection con. It then shows Excel, saves a
' timestamped copy into the XL_report folder and releases the COM objects. The order-number and
' buyer-code combo boxes drive the report queries: the load fills both lists, osnobycod narrows
' the order list to one buyer, and the button handlers pick a report from which boxes are filled.
' Lookups nested inside an open reader go through con1 and con2, because a MySQL connection allows
' only one open reader at a time.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' The date-range pickers and their labels are hidden when the form loads.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Writes one Excel row per sheetdetails line of each order for the selected buyer, filtered to
    ''' one order when an order number is also given. Each row gets an air number and a production
    ''' status of twisting, on loom or ready, taken from orderoptions, issueorder and recieved.
    ''' </summary>
    Public Function byercode_data()

        Dim xlsapp1 As New Excel.Application
        Dim myworkbook1 As Excel.Workbook = xlsapp1.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\is_report.xls")
        Dim xlssheet1 As Excel.Worksheet = DirectCast(myworkbook1.Worksheets("sheet1"), Excel.Worksheet)
        Dim tno As String
        ' Data rows start at row 3, under the title and heading rows, and j is the serial number
        ' written in column 1.
        Dim i As Integer = 3
        Dim j As Integer = 1
        xlssheet1.Cells(1, 1) = "Balance Special Order after dispatching AIR-ZERO UPDATE AS ON   " + Format(Date.Today, "dd.MM.yyyy")
        Dim scom As New MySqlCommand
        Dim scom1 As New MySqlCommand
        Dim scom2 As New MySqlCommand
        Dim srec As MySqlDataReader
        Dim srec1 As MySqlDataReader
        Dim srec2 As MySqlDataReader
        Dim slipstatus As Boolean = False
        Dim slipt As String
        Dim bal As String = ""
        Dim sno As New List(Of String)
        Dim sql As String

        sno.Clear()
        j = 1
        ' With an empty buyer code sno stays empty, so the saved workbook holds only the title.
        If Not byercode.Text = "" Then

            If Not txtodrno.Text = "" And Not byercode.Text = "" Then
                sql = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
            Else
                sql = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
            End If

            scom1 = New MySqlCommand(sql, con)
            scom1.Parameters.AddWithValue("@buyercode", byercode.Text)
            scom1.Parameters.AddWithValue("@osno", txtodrno.Text)
            srec1 = scom1.ExecuteReader
            Do While srec1.Read

                sno.Add(srec1.GetString(0))

            Loop
            srec1.Close()

        End If
        bal = ""
        ' Outer loop per order number; each sheetdetails row of that order becomes one sheet row,
        ' and i and j advance together.
        For k = 0 To sno.Count - 1
            sql = "select * from  sheetdetails where osno=@osno"

            scom = New MySqlCommand(sql, con)
            scom.Parameters.AddWithValue("@osno", sno(k))
            Try
            srec = scom.ExecuteReader
            Do While srec.Read
                slipstatus = False
                ' con1 is opened for every row and closed in both status branches below, so the
                ' next row's Open finds it closed.
                con1.Open()

                sql = "select * from  ordersheet where osno=@osno and buyercode=@buyercode "
                scom1 = New MySqlCommand(sql, con1)
                scom1.Parameters.AddWithValue("@osno", sno(k))
                scom1.Parameters.AddWithValue("@buyercode", byercode.Text)
                srec1 = scom1.ExecuteReader

                ' A single Read places srec1 on the first ordersheet row for this order and buyer.
                ' Columns 2 and 10 come from it, so it stays open until after column 10 is
                ' written, and the code relies on such a row existing.
                Do While srec1.Read
                    Exit Do
                Loop
                xlssheet1.Cells(i, 1) = j
                xlssheet1.Cells(i, 2) = srec1.GetString(1)
                xlssheet1.Cells(i, 3) = sno(k)
                xlssheet1.Cells(i, 4) = srec.GetString(3)



                ' tno ends up holding the first airno for this order and sheetdetails tno (column
                ' 8), or stays blank when there is none.
                tno = ""
                con2.Open()
                sql = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                scom2 = New MySqlCommand(sql, con2)
                scom2.Parameters.AddWithValue("@osno", sno(k))
                scom2.Parameters.AddWithValue("@tno", srec.GetString(8))
                srec2 = scom2.ExecuteReader
                Do While srec2.Read
                    ' A NULL airno makes GetString throw; it is swallowed so the air number column
                    ' is left blank.
                    Try
                        tno = srec2.GetString(0)
                    Catch ex As Exception
                    End Try
                    Exit Do
                Loop
                srec2.Close()

                xlssheet1.Cells(i, 5) = tno
                xlssheet1.Cells(i, 6) = " " & srec.GetString(14)
                xlssheet1.Cells(i, 7) = " " & srec.GetString(4)
                xlssheet1.Cells(i, 8) = " " & srec.GetString(1)
                xlssheet1.Cells(i, 9) = " " & srec.GetString(5)
                xlssheet1.Cells(i, 10) = " " & srec1.GetString(9)

                slipt = ""
                ' Whether any issueorder row exists for this order and tno decides the status. Its
                ' slip number is kept to look up the received record, and its date and id fill
                ' columns 12 and 13.
                sql = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno and tno=@tno"
                scom2 = New MySqlCommand(sql, con2)
                scom2.Parameters.AddWithValue("@osno", sno(k))
                scom2.Parameters.AddWithValue("@tno", srec.GetString(8))
                srec2 = scom2.ExecuteReader
                Do While srec2.Read
                    slipstatus = True
                    Exit Do
                Loop
                If slipstatus = True Then
                    slipt = srec2.GetString(2)
                    xlssheet1.Cells(i, 11) = "ON LOOM"
                    xlssheet1.Cells(i, 12) = srec2.GetString(1)
                    xlssheet1.Cells(i, 13) = srec2.GetString(3)

                    ' Everything on srec2 and srec1 has already been written at this point, so
                    ' both readers and both extra connections can close before con2 is reused.
                    srec2.Close()
                    con2.Close()
                    srec1.Close()
                    con1.Close()


                    slipstatus = False
                    con2.Open()
                    sql = "select distinct(recdate) from  recieved where osno=@osno and tno=@tno and slipno=@slipno"
                    scom2 = New MySqlCommand(sql, con2)
                    scom2.Parameters.AddWithValue("@osno", sno(k))
                    scom2.Parameters.AddWithValue("@tno", srec.GetString(8))
                    scom2.Parameters.AddWithValue("@slipno", slipt)
                    srec2 = scom2.ExecuteReader
                    Do While srec2.Read
                        slipstatus = True
                        Exit Do
                    Loop
                    ' A recieved row for the same order, tno and slip number upgrades the status
                    ' from ON LOOM to READY and adds the received date in column 14.
                    If slipstatus = True Then
                        xlssheet1.Cells(i, 11) = "READY"
                        xlssheet1.Cells(i, 14) = srec2.GetString(0)
                    End If
                    con2.Close()
                Else
                    srec2.Close()
                    con2.Close()
                    srec1.Close()
                    con1.Close()
                    xlssheet1.Cells(i, 11) = "YARN WILL GO ON TWISTING"
                    xlssheet1.Cells(i, 12) = ""

                End If

                j += 1
                i += 1
                slipt = ""

                slipstatus = False


            Loop
            srec.Close()
            Finally
                ' Runs for each order even when a query throws, so the extra connections are not
                ' left open. With no Catch, the exception still leaves the method after this
                ' cleanup.
                If srec IsNot Nothing Then srec.Close()
                If srec1 IsNot Nothing Then srec1.Close()
                If srec2 IsNot Nothing Then srec2.Close()
                con1.Close()
                con2.Close()
            End Try
        Next
        xlsapp1.Visible = True
        Try
            ' The file name takes the run time with unpadded day, month, hour, minute and second
            ' fields. A failure while saving or releasing is swallowed, and Excel stays open and
            ' visible.
            myworkbook1.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlsapp1)
            releaseObject(myworkbook1)
            releaseObject(xlssheet1)
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Writes an open-PO balance row for each distinct order, quality and design of the buyer. Each
    ''' row shows ordered quantity, finished stock count, issued quantity and the remaining balance,
    ''' with data rows starting at row 5.
    ''' </summary>
    Public Function byercode_pobal()
        Dim xlsapp1 As New Excel.Application
        Dim myworkbook1 As Excel.Workbook = xlsapp1.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Report Open PO Balance.xls")
        Dim xlssheet1 As Excel.Worksheet = DirectCast(myworkbook1.Worksheets("sheet1"), Excel.Worksheet)
        Dim i As Integer = 5
        Dim i1 As Integer = 0
        Dim j As Integer = 1
        Dim scom As New MySqlCommand
        Dim srec As MySqlDataReader
        Dim dd As String
        Dim alos As New List(Of String)
        Dim osno As New List(Of String)
        Dim qul As New List(Of String)
        Dim qual As New List(Of String)
        Dim design As New List(Of String)
        Dim atno As New List(Of String)
        Dim qty As Integer
        Dim sql As String
        xlssheet1.Cells(1, 1) = CompanyNam

        ' When both boxes are filled, only that order is taken, provided it belongs to the buyer.
        If Not byercode.Text = "" And Not txtodrno.Text = "" Then
            sql = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            sql = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If

        scom = New MySqlCommand(sql, con)
        scom.Parameters.AddWithValue("@buyercode", byercode.Text)
        scom.Parameters.AddWithValue("@osno", txtodrno.Text)
        srec = scom.ExecuteReader
        Do While srec.Read
            alos.Add(srec.GetString(0))
        Loop
        srec.Close()

        ' This expands each order into one entry per distinct quality; osno(k) and qual(k) stay
        ' aligned by index.
        For k = 0 To alos.Count - 1
            sql = "select distinct(quality) from  sheetdetails where osno=@osno"
            scom = New MySqlCommand(sql, con)
            scom.Parameters.AddWithValue("@osno", alos(k))
            srec = scom.ExecuteReader
            Do While srec.Read
                osno.Add(alos(k))
                qual.Add(srec.GetString(0))

            Loop
            srec.Close()
        Next
        alos.Clear()

        ' Each order and quality pair is expanded again per design. alos is reused here, so
        ' afterwards alos(k), qul(k) and design(k) describe one row.
        For k = 0 To qual.Count - 1
            sql = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            scom = New MySqlCommand(sql, con)
            scom.Parameters.AddWithValue("@osno", osno(k))
            scom.Parameters.AddWithValue("@quality", qual(k))
            srec = scom.ExecuteReader
            Do While srec.Read
                design.Add(srec.GetString(0))
                qul.Add(qual(k))
                alos.Add(osno(k))
            Loop
            srec.Close()
        Next
        qual.Clear()

        For k = 0 To qul.Count - 1
            atno.Clear()
            qty = 0
            Dim qtyc As Int32 = 0
            Dim inss As Int32 = 0

            sql = "select quantity from  sheetdetails where osno=@osno and quality=@quality and design=@design "
            scom = New MySqlCommand(sql, con)
            scom.Parameters.AddWithValue("@osno", alos(k))
            scom.Parameters.AddWithValue("@quality", qul(k))
            scom.Parameters.AddWithValue("@design", design(k))
            srec = scom.ExecuteReader
            Do While srec.Read
                ' GetString returns text that VB converts to a number when it is added, so a
                ' non-numeric quantity throws. For example, quantities 10 and 15 give an ordered
                ' total of 25.
                qty += srec.GetString(0)
            Loop
            srec.Close()

            xlssheet1.Cells(i, 1) = k + 1
            xlssheet1.Cells(i, 2) = " " & qul(k)
            xlssheet1.Cells(i, 3) = " " & design(k)
            xlssheet1.Cells(i, 4) = " " & alos(k)

            sql = "select distinct(dat),dd from  ordersheet where osno=@osno"
            scom = New MySqlCommand(sql, con)
            scom.Parameters.AddWithValue("@osno", alos(k))
            srec = scom.ExecuteReader
            Do While srec.Read
                Exit Do
            Loop
            ' Only the first ordersheet row is read: its dat goes to column 5 and its dd to column
            ' 10. This needs at least one row for the order.
            dd = srec.GetString(1)
            xlssheet1.Cells(i, 5) = " " & srec.GetString(0)
            srec.Close()
            xlssheet1.Cells(i, 6) = qty
            qtyc = qty
            qty = 0

            sql = "select instock from  finishedstock where osno=@osno and quality=@quality and design=@design"
            scom = New MySqlCommand(sql, con)
            scom.Parameters.AddWithValue("@osno", alos(k))
            scom.Parameters.AddWithValue("@quality", qul(k))
            scom.Parameters.AddWithValue("@design", design(k))
            srec = scom.ExecuteReader
            ' This counts matching finishedstock rows rather than summing instock, so three rows
            ' put 3 in column 7.
            Do While srec.Read
                qty += 1
            Loop
            srec.Close()

            xlssheet1.Cells(i, 7) = qty
            inss = qty
            qty = 0


            Try
                sql = "select distinct(tno) from  sheetdetails where osno=@osno and quality=@quality and design=@design "
                scom = New MySqlCommand(sql, con)
                scom.Parameters.AddWithValue("@osno", alos(k))
                scom.Parameters.AddWithValue("@quality", qul(k))
                scom.Parameters.AddWithValue("@design", design(k))
                srec = scom.ExecuteReader
                Do While srec.Read
                    atno.Add(srec.GetString(0))
                Loop
                srec.Close()
            Catch ex As Exception

            End Try


            ' Issued quantity is summed over every distinct tno of this order, quality and design.
            ' For example, issues of 8 and 4 give 12 in column 8.
            For k1 = 0 To atno.Count - 1
                sql = "select quantity from  issueorder where osno=@osno and tno=@tno"
                scom = New MySqlCommand(sql, con)
                scom.Parameters.AddWithValue("@osno", alos(k))
                scom.Parameters.AddWithValue("@tno", atno(k1))
                srec = scom.ExecuteReader
                Do While srec.Read
                    qty += srec.GetString(0)
                Loop
                srec.Close()
            Next
            xlssheet1.Cells(i, 8) = qty
            inss = inss + qty
            ' The balance is ordered minus issued: 25 ordered and 12 issued leave 13.
            xlssheet1.Cells(i, 9) = qtyc - qty
            xlssheet1.Cells(i, 10) = " " & dd

            i += 1
        Next

        xlsapp1.Visible = True
        Try
            myworkbook1.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlsapp1)
            releaseObject(myworkbook1)
            releaseObject(xlssheet1)
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Releases the interop reference to a COM object so the Excel process can close. Setting obj
    ''' to Nothing only clears the ByVal copy, and GC.Collect runs whether or not the release
    ''' throws.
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
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Fills both combo boxes and their autocomplete lists with every distinct order number and
    ''' buyer code, sorted. A query failure closes the reader and leaves the lists partly filled.
    ''' </summary>
    Public Function load_odr_byer()
        txtodrno.Items.Clear()
        byercode.Items.Clear()
        Dim sscom As New MySqlCommand
        Dim ssrec As MySqlDataReader
        Dim ssql As String
        Try


            ssql = "select distinct(osno) from  ordersheet order by osno"
            sscom = New MySqlCommand(ssql, con)
            ssrec = sscom.ExecuteReader
            Do While ssrec.Read
                txtodrno.Items.Add(ssrec.GetString(0))
                txtodrno.AutoCompleteCustomSource.Add(ssrec.GetString(0))
            Loop
            ssrec.Close()

            ssql = "select distinct(buyercode) from  ordersheet order by buyercode"
            sscom = New MySqlCommand(ssql, con)
            ssrec = sscom.ExecuteReader
            Do While ssrec.Read
                byercode.Items.Add(ssrec.GetString(0))
                byercode.AutoCompleteCustomSource.Add(ssrec.GetString(0))
            Loop
            ssrec.Close()
        Catch ex As Exception
            If ssrec IsNot Nothing Then ssrec.Close()

        End Try

    End Function
    ''' <summary>
    ''' Replaces the order-number list and its autocomplete source with only the orders of the buyer
    ''' code currently typed.
    ''' </summary>
    Public Function osnobycod()
        txtodrno.Items.Clear()
        txtodrno.AutoCompleteCustomSource.Clear()

        Dim sscom As New MySqlCommand
        Dim ssrec As MySqlDataReader
        Dim ssql As String
        Try


            ssql = "select distinct(osno) from ordersheet where buyercode = @buyercode order by osno"
            sscom = New MySqlCommand(ssql, con)
            sscom.Parameters.AddWithValue("@buyercode", byercode.Text)
            ssrec = sscom.ExecuteReader
            Do While ssrec.Read
                txtodrno.Items.Add(ssrec.GetString(0))
                txtodrno.AutoCompleteCustomSource.Add(ssrec.GetString(0))
            Loop
            ssrec.Close()

        Catch ex As Exception
            If ssrec IsNot Nothing Then ssrec.Close()

        End Try

    End Function

    ''' <summary>
    ''' The date controls are hidden before the lists are loaded, so the form opens with only the
    ''' order and buyer selectors in use.
    ''' </summary>
    Private Sub OrderStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label46.Visible = False
        Label47.Visible = False
        Datfrom.Visible = False
        Datto.Visible = False

        load_odr_byer()
        Main()

    End Sub

    ''' <summary>
    ''' OrderStatus's own start step for its Load. The program's start (Module1.Main) runs once and leaves
    ''' con open for these reports, so nothing more is needed here.
    ''' </summary>
    Private Sub Main()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Stops with a prompt when both boxes are empty, so no report starts without a filter.
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        Else
            ' Both halves of this test reduce to a filled buyer code. For example, with order A1
            ' and an empty buyer code the order-number report runs, while any filled buyer code
            ' picks the buyer report.
            If (txtodrno.Text = "" And Not byercode.Text = "") Or (Not byercode.Text = "" And Not txtodrno.Text = "") Then

                printII_buyercode()

            Else

                odrno_data_PrintII()

            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        Else
            ' Same dispatch as Button2: a filled buyer code always chooses the buyer-code report,
            ' whether or not an order number is given.
            If ((txtodrno.Text = "" And Not byercode.Text = "") Or (Not byercode.Text = "" And Not txtodrno.Text = "")) Then

                printIII_byrcode()


            Else

                odrno_data_PrintIII()

            End If
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The empty check comes first, so neither report runs when both boxes are blank.
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        Else
            ' Same rule as Button2. odrno_balance_report() runs only when the order is given and the buyer code
            ' is empty.
            If (txtodrno.Text = "" And Not byercode.Text = "") Or (Not byercode.Text = "" And Not txtodrno.Text = "") Then

                printIV_byrcode()

            Else

                odrno_balance_report()

            End If
        End If
    End Sub

End Class
