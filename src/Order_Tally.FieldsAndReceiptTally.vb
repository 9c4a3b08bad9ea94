' Builds an Excel order-tally report from MySQL data for the party chosen in ComboBox1, and
' computes merged material requirements for one issued slip. ShowReport_byId2 opens a template
' workbook and writes received rows that fall between Datfrom and Datto. It then writes their
' totals, the payment rows, and a penalty/paid/balance summary, and saves a timestamped copy.
' CalculateReq loads the issue-order rows matching the ordno, idn and slip fields, scales each
' design/color material by area and quantity, and merges the results by material into materials
' and wt. Both rely on calculateArea setting the shared cAREA, and they run commands on con
' without opening it, so con must already be open.
Imports System.Data
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient
Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    Dim index As Integer
    ''' <summary>
    ''' Holds the list view selection; the report reads slip from column 1 of each selected item.
    ''' </summary>
    Dim indexes As System.Windows.Forms.ListView.SelectedIndexCollection
    ''' <summary>
    ''' Ends up as the last selected item's text, and keeps its earlier value when nothing is
    ''' selected; it names the saved file and filters CalculateReq.
    ''' </summary>
    Dim slip As String
    Dim idn As String
    Dim ordno As String
    ''' <summary>
    ''' Row 0 holds material names and row 1 holds area strings; CalculateReq writes into it without
    ''' allocating it, so it must already be large enough for every material row.
    ''' </summary>
    Dim colLIST(,) As String
    ''' <summary>
    ''' Parallel to wt: CalculateReq adds one distinct material name here and its summed area in wt
    ''' at the same position.
    ''' </summary>
    Dim materials As List(Of String)
    Dim wt As List(Of String)

    Function ShowReport_byId2() As Boolean
        Dim ordno As String = "A10"
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        ' The template is resolved relative to the program's start-up folder, and sheet1 must
        ' exist in it.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\ot.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        Dim r1 As Integer

        'INITIAL CELL INDEX

        xlApp.Application.Visible = True
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1

        ' Only the final selected item's value survives the loop.
        indexes = lv.SelectedIndices
        For Each index In indexes
            slip = lv.Items(index).SubItems(1).Text
        Next

        Dim Rd As MySqlDataReader
        Dim SQL1 As String
        Dim cmd As MySqlCommand
        Dim increment As Integer = 0
        Dim B_bal, A_bal As Decimal
        Dim zwf As Integer = 0
        Dim Recieved_pcs As Integer = 0
        Dim TOT_wt As Decimal = 0
        Dim penalty As Decimal = 0
        Dim PAID As Decimal = 0
        Dim recdate As String
        Dim RepeatMat As Boolean
        Dim PEND_AREA, penalty_area, areaf As Decimal

        cmd = New MySqlCommand
        increment = 0

        xlWorkSheet.Cells(5, 1) = "From " & Datfrom.Text & " To " & Datto.Text
        xlWorkSheet.Cells(7, 7) = "Print Date " & Format(Now, "dd/MM/yyyy")
        xlWorkSheet.Cells(7, 2) = ComboBox1.Text
        PAID = 0
        penalty = 0
        areaf = 0
        recdate = Nothing
        ' r1 is the sheet row cursor; the received section starts at row 9 and every written row
        ' advances it.
        r1 = 9
        ' col1, col2, wc and col3 are parallel lists keyed by ref, material and color; col3
        ' accumulates the area for each distinct triple.
        Dim col1 As New List(Of String)
        Dim col2 As New List(Of String)
        Dim col3 As New List(Of Decimal)
        xlWorkSheet.Cells(r1, 1) = "Recieved Details________________________________________________________________________________________________________"
        r1 = r1 + 2

        xlWorkSheet.Cells(r1, 1) = "Date"
        xlWorkSheet.Cells(r1, 2) = "Ch.No/C.No"
        xlWorkSheet.Cells(r1, 3) = "Our Ref."
        xlWorkSheet.Cells(r1, 4) = "Color"
        xlWorkSheet.Cells(r1, 5) = "Size"
        xlWorkSheet.Cells(r1, 6) = "Pcs."
        xlWorkSheet.Cells(r1, 7) = "Weight"
        xlWorkSheet.Cells(r1, 8) = "Area"
        xlWorkSheet.Cells(r1, 9) = "Rate"
        xlWorkSheet.Cells(r1, 10) = "Amount"
        xlWorkSheet.Cells(r1, 11) = "Penalty"
        PEND_AREA = 0
        penalty_area = 0
        A_bal = 0
        B_bal = 0
        recdate = ""
        RepeatMat = False
        zwf = 0
        Dim wc As New List(Of String)

        Dim uu = "select * from recieved where  id=@id order by recdate"
        cmd = New MySqlCommand(uu, con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)

        Rd = cmd.ExecuteReader

        r1 = r1 + 1
        ' MM counts the distinct triples seen so far; zero means the lists are still empty.
        Dim MM = 0
        Dim area_of_wid As Decimal = 0
        Try
        While Rd.Read

            ' A row is written only when its date (column 12) passes CheckGreaterMonth against
            ' both the start and end of the range.
            If CheckGreaterMonth(Datfrom.Text, Rd.GetString(12)) And CheckGreaterMonth(Rd.GetString(12), Datto.Text) Then
                Dim ssuerate As String = Rd.GetString(13)
                xlWorkSheet.Cells(r1, 1) = Rd.GetString(12)

                xlWorkSheet.Cells(r1, 2) = " " & Rd.GetString(6) & "/" & Rd.GetString(3)
                ' The outer reader holds con, so the detail queries run on con1, which is opened
                ' for each row and closed at the end of it; the Finally closes con1 if an
                ' exception leaves it open.
                con1.Open()
                uu = "select * from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(uu, con1)
                cmd.Parameters.AddWithValue("@osno", Rd.GetString(1))
                cmd.Parameters.AddWithValue("@tno", Rd.GetString(4))
                Dim rs As MySqlDataReader = cmd.ExecuteReader
                Dim matname As String
                RepeatMat = False
                Try
                    ' The Read result is not checked; if no sheetdetails row matches, GetString
                    ' throws, the catch closes rs, and the ref and color cells stay blank.
                    rs.Read()
                    matname = rs.GetString(14)
                    RepeatMat = False
                    Try

                        ' The first match seeds the lists; after that a linear search finds an
                        ' existing triple and records its position in zwf so col3(zwf) can be
                        ' increased below.
                        If MM = 0 Then


                            col2.Add(matname)
                            col1.Add(rs.GetString(2))
                            wc.Add(rs.GetString(4))

                            MM = MM + 1
                        Else

                            For x As Integer = 0 To col2.Count - 1
                                If col2(x) = matname And col1(x) = rs.GetString(2) And wc(x) = rs.GetString(4) Then
                                    zwf = x
                                    RepeatMat = True
                                    Exit For
                                End If
                            Next
                            If RepeatMat = False Then
                                col2.Add(rs.GetString(14))
                                col1.Add(rs.GetString(2))
                                wc.Add(rs.GetString(4))
                                MM = MM + 1
                            End If

                        End If
                    Catch ex As Exception

                    End Try
                    ' The leading apostrophe makes Excel store the value as text rather than
                    ' converting it to a number.
                    xlWorkSheet.Cells(r1, 3) = "'" & rs.GetString(2)
                    xlWorkSheet.Cells(r1, 4) = "'" & rs.GetString(4)

                    rs.Close()

                Catch ex As Exception
                    rs.Close()

                End Try
                xlWorkSheet.Cells(r1, 5) = Rd.GetString(11)
                xlWorkSheet.Cells(r1, 6) = Rd.GetString(7)
                xlWorkSheet.Cells(r1, 7) = Rd.GetString(10)
                ' This relies on implicit string-to-Decimal conversion, so a non-numeric weight
                ' throws out of the loop.
                TOT_wt = TOT_wt + Rd.GetString(10)
                ' The one-letter rate unit picks the unit calculateArea works in; any other code
                ' leaves cAREA as the previous call set it.
                If ssuerate = "M" Then
                    calculateArea(Rd.GetString(11), "Meter")
                ElseIf ssuerate = "F" Then
                    calculateArea(Rd.GetString(11), "Feet")
                ElseIf ssuerate = "Y" Then
                    calculateArea(Rd.GetString(11), "Yard")
                ElseIf ssuerate = "I" Then
                    calculateArea(Rd.GetString(11), "Inch")
                ElseIf ssuerate = "P" Then
                    calculateArea(Rd.GetString(11), "Piece")
                End If
                ' Area is the per-piece cAREA times the piece count, e.g. 6 × 3 pieces = 18.
                xlWorkSheet.Cells(r1, 8) = cAREA * Rd.GetString(7)
                Dim kno As Decimal = 0

                ' The rate (knots) is looked up by order sheet, wf and slip number.
                SQL1 = "select knots from isudetails where osno=@osno and wf=@wf and slipno=@slipno"
                cmd = New MySqlCommand(SQL1, con1)
                cmd.Parameters.AddWithValue("@osno", Rd.GetString(1))
                cmd.Parameters.AddWithValue("@wf", Rd.GetString(4))
                cmd.Parameters.AddWithValue("@slipno", Rd.GetString(2))

                Dim Rd2 As MySqlDataReader = cmd.ExecuteReader
                ' When no rate row exists, kno stays 0 and the rate cell is left blank.
                Try

                    Rd2.Read()

                    xlWorkSheet.Cells(r1, 9) = Rd2.GetString(0)

                    kno = CDec(Rd2.GetString(0))
                    Rd2.Close()
                Catch ex As Exception
                    Rd2.Close()
                End Try

                ' A zero rate is treated as a rate of 1, so the amount equals the area; otherwise
                ' 18 area × 25 knots gives 450.
                If kno = 0 Then
                    xlWorkSheet.Cells(r1, 10) = cAREA * Rd.GetString(7)
                    A_bal = A_bal + cAREA * Rd.GetString(7)
                Else

                    xlWorkSheet.Cells(r1, 10) = cAREA * Rd.GetString(7) * kno
                    A_bal = A_bal + cAREA * Rd.GetString(7) * kno
                End If
                ' A new triple appends its area, while a repeated one adds to its existing slot.
                If RepeatMat = False Then
                    col3.Add(cAREA * Rd.GetString(7))
                Else

                    col3(zwf) = col3(zwf) + cAREA * Rd.GetString(7)

                End If

                xlWorkSheet.Cells(r1, 11) = Rd.GetString(8)

                area_of_wid = area_of_wid + cAREA * Rd.GetString(7)
                ' A blank or non-numeric penalty fails conversion and counts as 0.
                Try

                    penalty = penalty + Rd.GetString(8)
                Catch ex As Exception

                    penalty = penalty + 0

                End Try

                Recieved_pcs = Recieved_pcs + Rd.GetString(7)

                r1 = r1 + 1
                ' penalty_area adds only non-blank penalties and is the penalty total shown in the
                ' report.
                If Rd.GetString(8).Trim() <> "" Then penalty_area = penalty_area + Rd.GetString(8)
                con1.Close()

            End If

        End While
        Finally
            Rd.Close()
            If con1.State = ConnectionState.Open Then con1.Close()
        End Try
        ' The piece count stays 0 when no row passed the date filter.
        If Recieved_pcs = 0 Then
            xlWorkSheet.Cells(r1, 2) = "No carpets had been received till now."
            r1 = r1 + 1
        End If
        Rd.Close()
        xlWorkSheet.Cells(r1, 6) = "--------------"
        xlWorkSheet.Cells(r1, 7) = "--------------"
        xlWorkSheet.Cells(r1, 8) = "--------------"
        xlWorkSheet.Cells(r1, 9) = "--------------"
        xlWorkSheet.Cells(r1, 10) = "--------------"
        xlWorkSheet.Cells(r1, 11) = "--------------"
        r1 = r1 + 1
        xlWorkSheet.Cells(r1, 5) = "Total"
        xlWorkSheet.Cells(r1, 6) = Recieved_pcs
        xlWorkSheet.Cells(r1, 7) = TOT_wt
        xlWorkSheet.Cells(r1, 8) = area_of_wid

        xlWorkSheet.Cells(r1, 9) = "-"
        xlWorkSheet.Cells(r1, 10) = A_bal
        xlWorkSheet.Cells(r1, 11) = penalty_area
        r1 = r1 + 1
        xlWorkSheet.Cells(r1, 1) = "Payment Details_______________________________________________________________________________________________________"
        r1 = r1 + 2
        ' Remembers the payment header row so the penalty, paid and balance columns can be filled
        ' once payments are summed.
        Dim temp_r1 As Integer = r1
        xlWorkSheet.Cells(r1, 2) = "Area"
        xlWorkSheet.Cells(r1, 3) = "Rate"
        xlWorkSheet.Cells(r1, 4) = "Amount"
        r1 = r1 + 1
        xlWorkSheet.Cells(r1, 2) = area_of_wid
        ' This guards against division by zero; otherwise the average rate is amount over area,
        ' e.g. 450 / 18 = 25.00.
        If A_bal = 0 Or area_of_wid = 0 Then
            xlWorkSheet.Cells(r1, 3) = 0
        Else
            xlWorkSheet.Cells(r1, 3) = Format(A_bal / area_of_wid, "0.00")
        End If
        xlWorkSheet.Cells(r1, 4) = A_bal
        r1 = r1 + 1
        ' Payment rows use column 0 as the date for the range filter and column 3 as the amount.
        uu = "select * from payments where id=@id  order by slipno"

        cmd = New MySqlCommand(uu, con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)

        Dim rd1 As MySqlDataReader = cmd.ExecuteReader
        xlWorkSheet.Cells(r1, 3) = "______________"
        xlWorkSheet.Cells(r1, 4) = "_________________"
        xlWorkSheet.Cells(r1, 5) = "_________________"
        xlWorkSheet.Cells(r1, 6) = "_________________"
        xlWorkSheet.Cells(r1, 7) = "_____________"
        r1 = r1 + 1
        xlWorkSheet.Cells(r1, 2) = "Date"
        xlWorkSheet.Cells(r1, 3) = "Slip No"
        xlWorkSheet.Cells(r1, 4) = "Chq/Vch No."
        xlWorkSheet.Cells(r1, 6) = "Amount (Rs.)"
        r1 = r1 + 1
        PAID = 0
        While rd1.Read
            If CheckGreaterMonth(Datfrom.Text, rd1.GetString(0)) And CheckGreaterMonth(rd1.GetString(0), Datto.Text) Then
                xlWorkSheet.Cells(r1, 2) = rd1.GetString(0)
                xlWorkSheet.Cells(r1, 3) = rd1.GetString(5)
                xlWorkSheet.Cells(r1, 4) = rd1.GetString(1) & "-" & rd1.GetString(2)
                xlWorkSheet.Cells(r1, 6) = rd1.GetString(3)
                PAID = PAID + rd1.GetString(3)
                r1 = r1 + 1
            End If

        End While
        rd1.Close()

        If PAID = 0 Then
            xlWorkSheet.Cells(r1, 3) = "No Payments."
        Else
            xlWorkSheet.Cells(r1, 4) = "Total "
            xlWorkSheet.Cells(r1, 6) = PAID
        End If
        xlWorkSheet.Cells(temp_r1, 4) = "Penalty"
        xlWorkSheet.Cells(temp_r1, 5) = "Paid"
        xlWorkSheet.Cells(temp_r1, 6) = "Balance"
        temp_r1 = temp_r1 + 1
        xlWorkSheet.Cells(temp_r1, 4) = penalty_area
        xlWorkSheet.Cells(temp_r1, 5) = PAID
        ' Balance is amount less penalty and payments, e.g. 450 − (20 + 300) = 130.
        xlWorkSheet.Cells(temp_r1, 6) = A_bal - (penalty_area + PAID)

        xlApp.Application.Visible = True
        Try
            ' The name combines the slip and a timestamp; a failed save is ignored and the
            ' workbook stays open and visible.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ " & "ordertally" & "-" & slip & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception

        End Try


        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function

    ''' <summary>
    ''' Reads the matching issue-order rows, finds each row's materials, and leaves distinct
    ''' material names in materials and their summed areas in wt.
    ''' </summary>
    Function CalculateReq() As Boolean
        Dim rn As Decimal = 0
        Dim n As Decimal = 0

        Dim cmd As MySqlCommand

        ' Null field values are replaced by empty strings, so the query then matches only rows
        ' with empty keys.
        Dim sql As String = "select * from issueorder where osno=@osno and issueto=@issueto and slipno=@slipno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", If(ordno, ""))
        cmd.Parameters.AddWithValue("@issueto", If(idn, ""))
        cmd.Parameters.AddWithValue("@slipno", If(slip, ""))
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        ' The rows are copied into a DataTable so the reader can be closed before more commands
        ' run on the same connection.
        Dim issueRows As New DataTable
        issueRows.Load(rd)
        rd.Close()
        Dim len1 As String
        Dim sql1 As String = "select len from ordersheet where osno=@osno"
        Dim cmd1 As MySqlCommand
        cmd1 = New MySqlCommand(sql1, con)
        cmd1.Parameters.AddWithValue("@osno", If(ordno, ""))
        Dim rd1 As MySqlDataReader = cmd1.ExecuteReader
        rd1.Read()
        len1 = rd1.GetValue(0)
        rd1.Close()
        Dim actuallen As Integer

        For Each issueRow As DataRow In issueRows.Rows
            Dim issuerate As String = issueRow(7)
            sql = "select quality,design,color from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", If(ordno, ""))
            cmd.Parameters.AddWithValue("@tno", CStr(issueRow(5)))

            Dim rs As MySqlDataReader = cmd.ExecuteReader

            rs.Read()
            sql1 = "select * from materials where color=@color and design=@design"
            Dim cmd2 As MySqlCommand
            Dim rd2 As MySqlDataReader
            cmd2 = New MySqlCommand(sql1, con)
            cmd2.Parameters.AddWithValue("@color", rs.GetString(0))
            cmd2.Parameters.AddWithValue("@design", rs.GetString(1))
            ' The third selected column is read before rs closes, because rd2 needs the
            ' connection.
            Dim sizeValue As Object = rs.GetValue(2)
            rs.Close()
            rd2 = cmd2.ExecuteReader

            While rd2.Read
                colLIST(0, n) = rd2.GetString(5)
                Dim s1 As String = sizeValue
                Dim a As Integer
                a = 1
                ' Scans for the first ".", "X" or "x" and takes the number before it, e.g.
                ' "9.6X12" gives 9; without a separator actuallen keeps its previous value.
                For a = 1 To s1.Length
                    If Mid(s1, a, 1) = "." Or Mid(s1, a, 1) = "X" Or Mid(s1, a, 1) = "x" Then
                        actuallen = Trim(Mid(s1, 1, a - 1))
                        Exit For
                    End If
                Next
                ' Lengths of 28 or less are measured in yards, and anything longer in meters.
                If actuallen <= 28 Then
                    calculateArea(s1, "Yard")
                Else
                    calculateArea(s1, "Meter")
                End If
                ' Area is material column 6 × cAREA × issue column 4, e.g. 2.5 × 6 × 3 = 45, and
                ' it is stored as text.
                Dim area_ As String = rd2.GetString(6) * 1 * cAREA * CStr(issueRow(4))
                colLIST(1, n) = area_
                n = n + 1
            End While
            rd2.Close()

        Next
        Dim y As Integer = n
        ' Has fixed room for 501 merged entries.
        Dim col_rpt(1, 500) As String
        Dim h As Integer
        Dim x1 As Integer
        Dim col As String
        Dim locQTY As Decimal



        x1 = 0
        ' Each entry searches slots 0..n for the same name and adds its quantity there, or else
        ' claims slot n, leaving gaps; x1 counts every entry, e.g. A 10, B 5, A 3 becomes slot0 A
        ' 13, slot1 B 5, slot2 empty, with x1 = 3.
        For n = 0 To y - 1
            col = colLIST(0, n)
            locQTY = colLIST(1, n)
            For h = 0 To n
                If col_rpt(0, h) = col Then
                    col_rpt(1, h) = col_rpt(1, h) * 1 + locQTY
                    x1 = x1 + 1
                    GoTo A1
                End If
            Next
            col_rpt(0, n) = col
            col_rpt(1, n) = locQTY
            x1 = x1 + 1
A1:
        Next

        materials = New List(Of String)
        wt = New List(Of String)
        rn = 0
        For n = 0 To x1 - 1
            ' Empty slots are gaps left by merged entries, and are skipped so only distinct
            ' materials reach the lists.
            If col_rpt(0, n) = "" Then
            Else
                materials.Add(col_rpt(0, n))
                wt.Add(col_rpt(1, n))
                rn = rn + 1
            End If

        Next
    End Function
End Class
