' Two report builders on the OrderStatus form turn MySQL order data into Excel workbooks. Each one
' opens an Excel template from the startup folder and collects the order sheet numbers for the
' buyer in byercode. It then expands them through sheetdetails into parallel lists, where one
' index is one report row. load_pobalszbcod goes down to quality, design, size and colour, and
' writes ordered, issued, balance, finished, packed and remaining quantities; when CheckBox2 is
' ticked it also writes issued quantities back into sheetdetails. load_pobalszbcod2 stops at
' quality and design, writes quantity and area per row, and ends with a grand total. Both read
' through con without opening it, so con must already be open; both then show Excel, save a
' timestamped copy and release the COM objects.
Imports MySql.Data.MySqlClient

Imports System.Math
Imports System.Data
Imports TORVAVIK.components
Imports TORVAVIK.usersetting
Imports System.ComponentModel
Imports dbBR
Imports Num2Alpha

Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form


#Region "Variables"

#End Region

#Region "Function"

    ''' <summary>
    ''' Builds one Excel row per order, quality, design, size and colour. The function has no
    ''' Return, so callers get Nothing.
    ''' </summary>
    Public Function load_pobalszbcod()        'for buyer code wise (opening po and closing po)
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        ' If the template is missing, Open throws before any query runs, and the Excel instance
        ' created above is left running.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Report Open PO Balance2.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        ' Data rows start at row 5 because rows 1 and 3 carry the company name and buyer code.
        Dim k As Integer = 5
        Dim qntywse As Integer = 0

        Dim i As Integer = 1

        Dim cmd4 As New MySqlCommand

        ' The lists are kept parallel: at the end lst1 is the order number, lst2 the quality,
        ' lst11 the design, lst3 the size and lst13 the colour of the same row index.
        Dim lst1 As New List(Of String)
        Dim lst2 As New List(Of String)
        Dim lst_qly As New List(Of String)
        Dim lst11 As New List(Of String)
        Dim lst12 As New List(Of String)
        Dim lst13 As New List(Of String)
        Dim lst3 As New List(Of String)
        Dim lst31 As New List(Of String)
        Dim lst311 As New List(Of String)
        Dim lst_osno As New List(Of String)
        '-----fill list of order list------
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(3, 1) = " Buyer Code    " & byercode.Text
        Dim str As String
        ' The narrower query runs only when both boxes are filled; with only the order box filled,
        ' the buyer-only query runs and the order number has no effect.
        If byercode.Text <> "" And txtodrno.Text <> "" Then ' for particular buyer or order no
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        cmd4 = New MySqlCommand(str, con)
        cmd4.Parameters.AddWithValue("@buyercode", byercode.Text)
        cmd4.Parameters.AddWithValue("@osno", txtodrno.Text)
        Dim rdr4 As MySqlDataReader = cmd4.ExecuteReader
        While (rdr4.Read())
            lst1.Add(rdr4.GetString(0))
        End While
        rdr4.Close()


        ' Each quality found adds one entry to lst_osno and one to lst_qly, so order A with
        ' qualities Q1 and Q2 gives [A, A] and [Q1, Q2].
        For i = 0 To lst1.Count - 1     '  for all sheet nos
            str = "select distinct(quality) from  sheetdetails where osno=@osno"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lst1(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                lst_osno.Add(lst1(i))
                lst_qly.Add(rdr4.GetString(0))
            End While
            rdr4.Close()
        Next

        ' lst1 is emptied so it can be refilled below as the per-row order number, in step with
        ' the other four lists.
        lst1.Clear()
        For i = 0 To lst_qly.Count - 1     '  for all sheet qull
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lst_osno(i))
            cmd4.Parameters.AddWithValue("@quality", lst_qly(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                ' rdr4 still holds con open, and a connection serves one open reader at a time, so
                ' the size reader uses con1 and the colour reader uses con2; each is opened and
                ' closed per loop pass.
                con1.Open()
                str = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                cmd4 = New MySqlCommand(str, con1)
                cmd4.Parameters.AddWithValue("@osno", lst_osno(i))
                cmd4.Parameters.AddWithValue("@quality", lst_qly(i))
                cmd4.Parameters.AddWithValue("@design", rdr4.GetString(0))
                Dim rdr8 As MySqlDataReader = cmd4.ExecuteReader
                Try
                    While rdr8.Read
                        con2.Open()
                        Dim qry As String = "select distinct(color) from  sheetdetails where siz=@siz and osno=@osno and quality=@quality and design=@design"
                        Dim cmd As New MySqlCommand(qry, con2)
                        cmd.Parameters.AddWithValue("@siz", rdr8.GetString(0))
                        cmd.Parameters.AddWithValue("@osno", lst_osno(i))
                        cmd.Parameters.AddWithValue("@quality", lst_qly(i))
                        cmd.Parameters.AddWithValue("@design", rdr4.GetString(0))
                        Dim rdr As MySqlDataReader = cmd.ExecuteReader
                        Try
                            While rdr.Read()
                                ' All five lists grow together here, one entry per colour, so
                                ' index i in the next loop addresses a single combination.
                                lst1.Add(lst_osno(i))   ' for all sheet nos
                                lst3.Add(rdr8.GetString(0))
                                lst2.Add(lst_qly(i))
                                lst11.Add(rdr4.GetString(0))
                                lst13.Add(rdr.GetString(0))   ' for all color
                            End While
                        Catch ex As Exception
                        Finally
                            rdr.Close()
                            con2.Close()
                        End Try
                    End While
                    rdr8.Close()
                    con1.Close()
                Catch ex As Exception
                    ' On an error the size reader and con1 are closed so the next design can open
                    ' con1 again; rows already added stay in the lists.
                    rdr8.Close()
                    con1.Close()
                End Try

            End While
            rdr4.Close()
        Next


        lst12.Clear()
        ' Each pass writes row k and then advances it, so report rows follow the list order with
        ' no gaps.
        For i = 0 To lst11.Count - 1


            lst311.Clear()
            qntywse = 0
            Dim fncshstk As Integer = 0
            Dim osnoqnty As Integer = 0

            str = "select quantity from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz "
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@color", lst13(i))
            cmd4.Parameters.AddWithValue("@osno", lst1(i))
            cmd4.Parameters.AddWithValue("@quality", lst2(i))
            cmd4.Parameters.AddWithValue("@design", lst11(i))
            cmd4.Parameters.AddWithValue("@siz", lst3(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                ' Quantity comes back as text and is converted implicitly when added, so a
                ' non-numeric value throws here; all matching rows are summed.
                qntywse = qntywse + rdr4.GetString(0)  ' all quantity in sheet
            End While
            rdr4.Close()

            xlWorkSheet.Cells(k, 1) = i + 1
            ' The leading apostrophe makes Excel keep these codes as text, rather than converting
            ' them to numbers.
            xlWorkSheet.Cells(k, 2) = "'" & lst2(i)
            xlWorkSheet.Cells(k, 3) = "'" & lst11(i)
            xlWorkSheet.Cells(k, 4) = "'" & lst13(i)
            xlWorkSheet.Cells(k, 5) = "'" & lst3(i)
            xlWorkSheet.Cells(k, 6) = "'" & lst1(i)


            str = "select dat,dd from  ordersheet where osno=@osno "
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lst1(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                Exit While
            End While
            ' The loop stops after the first row, so only one order row is used; if ordersheet has
            ' no row for this order, the GetString calls throw and the report stops.
            Dim unit As String = rdr4.GetString(1)
            xlWorkSheet.Cells(k, 7) = " " & rdr4.GetString(0)
            rdr4.Close()

            xlWorkSheet.Cells(k, 8) = qntywse
            osnoqnty = qntywse
            qntywse = 0
            ''''''   finishing stock
            str = "select instock from  finishedstock where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz and instock=1 "
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@color", lst13(i))
            cmd4.Parameters.AddWithValue("@osno", lst1(i))
            cmd4.Parameters.AddWithValue("@quality", lst2(i))
            cmd4.Parameters.AddWithValue("@design", lst11(i))
            cmd4.Parameters.AddWithValue("@siz", lst3(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                qntywse = qntywse + 1
            End While
            rdr4.Close()
            xlWorkSheet.Cells(k, 11) = qntywse
            fncshstk = qntywse
            qntywse = 0

            Try
                ' If this query fails, lst311 stays empty (it was cleared at the top of the pass),
                ' so the issued total for the row is 0.
                str = "select distinct(tno) from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz"
                cmd4 = New MySqlCommand(str, con)
                cmd4.Parameters.AddWithValue("@color", lst13(i))
                cmd4.Parameters.AddWithValue("@osno", lst1(i))
                cmd4.Parameters.AddWithValue("@quality", lst2(i))
                cmd4.Parameters.AddWithValue("@design", lst11(i))
                cmd4.Parameters.AddWithValue("@siz", lst3(i))
                rdr4 = cmd4.ExecuteReader
                While (rdr4.Read())
                    lst311.Add(rdr4.GetString(0))
                End While
                rdr4.Close()
            Catch ex As Exception

            End Try

            ' qntywse sums the issued quantity over all tno values. The value written back for
            ' each tno is that tno's own total.
            For e As Integer = 0 To lst311.Count - 1
                ' Holds the issued total for one tno, while qntywse gathers the sum over all tno
                ' values of the row.
                Dim tnoqnty As Integer = 0

                str = "select quantity from  issueorder where osno=@osno and tno=@tno"
                cmd4 = New MySqlCommand(str, con)
                cmd4.Parameters.AddWithValue("@osno", lst1(i))
                cmd4.Parameters.AddWithValue("@tno", lst311(e))
                rdr4 = cmd4.ExecuteReader
                While (rdr4.Read())
                    tnoqnty = tnoqnty + rdr4.GetString(0)   ' arding qty
                End While
                rdr4.Close()
                qntywse = qntywse + tnoqnty
                ' The update matches only osno and tno, so it sets isueqnty on every sheetdetails
                ' row with that tno, whatever its colour or size. For example, issue rows of 4 and
                ' 6 store "10". When nothing was issued, recqnty is set to 0 as well.
                If CheckBox2.Checked = True Then
                    Dim qry7 As String = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
                    Dim cmd7 As New MySqlCommand(qry7, con)
                    cmd7.Parameters.AddWithValue("@isueqnty", CStr(tnoqnty))
                    cmd7.Parameters.AddWithValue("@osno", lst1(i))
                    cmd7.Parameters.AddWithValue("@tno", lst311(e))
                    cmd7.ExecuteNonQuery()
                    If tnoqnty = 0 Then
                        Dim qry6 As String = "update sheetdetails set recqnty=@recqnty where osno=@osno and tno=@tno"
                        Dim cmd6 As New MySqlCommand(qry6, con)
                        cmd6.Parameters.AddWithValue("@recqnty", CStr(tnoqnty))
                        cmd6.Parameters.AddWithValue("@osno", lst1(i))
                        cmd6.Parameters.AddWithValue("@tno", lst311(e))
                        cmd6.ExecuteNonQuery()
                    End If
                End If
            Next

            ' Balance is ordered minus issued, e.g. 50 ordered and 30 issued gives 20; it can go
            ' negative.
            xlWorkSheet.Cells(k, 9) = qntywse
            fncshstk = fncshstk + qntywse
            Dim balnce As Integer = 0
            balnce = osnoqnty - qntywse   '------- balance quantity


            xlWorkSheet.Cells(k, 10) = balnce

            Dim SaleQnty As Integer = 0
            ' packingdetail names its columns OrderNo and size, so the parameters map onto those
            ' columns.
            str = "select quantity from  packingdetail where color=@color and OrderNo=@osno and quality=@quality and design=@design and size=@siz"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@color", lst13(i))
            cmd4.Parameters.AddWithValue("@osno", lst1(i))
            cmd4.Parameters.AddWithValue("@quality", lst2(i))
            cmd4.Parameters.AddWithValue("@design", lst11(i))
            cmd4.Parameters.AddWithValue("@siz", lst3(i))
            rdr4 = cmd4.ExecuteReader
            ' If a conversion fails partway, the sum of the rows read so far is kept and the
            ' reader is still closed.
            Try
                While (rdr4.Read())
                    SaleQnty = SaleQnty + rdr4.GetString(0)
                End While
            Catch ex As Exception
            Finally
                rdr4.Close()
            End Try
            xlWorkSheet.Cells(k, 12) = SaleQnty
            ' Column 13 is ordered minus packed, using the sheet quantity kept in osnoqnty.
            xlWorkSheet.Cells(k, 13) = osnoqnty - SaleQnty
            xlWorkSheet.Cells(k, 14) = " " & unit

            k = k + 1
        Next i


        ' Excel is made visible before the save, so the user sees the workbook even if the save
        ' fails.
        xlApp.Application.Visible = True

        Try
            ' The name ends in a timestamp with unpadded day, month, hour, minute and second. Any
            ' error in the save or the release is swallowed, and a failed save also skips the
            ' release calls.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Builds one Excel row per order, quality and design, with its piece count and area, and adds
    ''' a total row at the end.
    ''' </summary>
    Public Function load_pobalszbcod2()        'for buyer code wise (opening po and closing po)
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Order Detail.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        ' Data rows start at row 4 in this template.
        Dim k As Integer = 4
        Dim qntywse As Integer = 0

        Dim i As Integer = 1

        Dim cmd4 As New MySqlCommand

        Dim lsrial As New List(Of String)
        Dim lst2 As New List(Of String)
        Dim lst_qly As New List(Of String)
        Dim lst11 As New List(Of String)
        Dim lst12 As New List(Of String)
        Dim lst13 As New List(Of String)
        Dim lst3 As New List(Of String)
        Dim lst31 As New List(Of String)
        Dim lst311 As New List(Of String)
        Dim lst_osno As New List(Of String)
        '-----fill list of order list------
        xlWorkSheet.Cells(1, 1) = CompanyNam
        Dim str As String
        If byercode.Text <> "" And txtodrno.Text <> "" Then ' for particular buyer or order no
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        cmd4 = New MySqlCommand(str, con)
        cmd4.Parameters.AddWithValue("@buyercode", byercode.Text)
        cmd4.Parameters.AddWithValue("@osno", txtodrno.Text)
        Dim rdr4 As MySqlDataReader = cmd4.ExecuteReader
        While (rdr4.Read())
            lsrial.Add(rdr4.GetString(0))
        End While
        rdr4.Close()


        For i = 0 To lsrial.Count - 1     '  for all sheet nos
            str = "select distinct(quality) from  sheetdetails where osno=@osno"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lsrial(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                lst_osno.Add(lsrial(i))
                lst_qly.Add(rdr4.GetString(0))
            End While
            rdr4.Close()
        Next

        ' lsrial is emptied and reused as the per-row order number, parallel to lst2 (quality) and
        ' lst11 (design).
        lsrial.Clear()
        ''''''''' get design
        For i = 0 To lst_qly.Count - 1     '  for all sheet qull
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lst_osno(i))
            cmd4.Parameters.AddWithValue("@quality", lst_qly(i))
            rdr4 = cmd4.ExecuteReader
            ' Each design adds one entry to all three lists, so index i below is one order,
            ' quality and design.
            While (rdr4.Read())
                lsrial.Add(lst_osno(i))   ' for all sheet nos
                lst2.Add(lst_qly(i))
                lst11.Add(rdr4.GetString(0))
            End While
            rdr4.Close()
        Next
        ' totlwdth is reset per row, so columns 10 and 11 show the area of that row only.
        Dim totlwdth As Decimal = 0.0
        ' Holds the area after scaling by 10.74 and is recomputed for every row.
        Dim totlqntymtk As Decimal = 0.0
        For i = 0 To lst11.Count - 1
            totlwdth = 0


            Dim Unit As String

            Dim balnce As Integer
            Dim dleveryDate As String  ' ------ delivery date

            Dim lenthord As String  ' --------lenth of osno
            Dim Cutin As String


            ' Only the first order row is read. The cut-in and received dates use
            ' GetValue().ToString(), so a database null becomes an empty string instead of
            ' throwing.
            str = "select dat,dd,len,issuedat,recievedat,buyercode from  ordersheet where osno=@osno "
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lsrial(i))
            rdr4 = cmd4.ExecuteReader
            While (rdr4.Read())
                Exit While
            End While
            dleveryDate = rdr4.GetString(0)
            Unit = rdr4.GetString(1)
            lenthord = rdr4.GetString(2)
            Cutin = rdr4.GetValue(3).ToString()
            Dim Recievdate As String = rdr4.GetValue(4).ToString()
            Dim buyerco As String = rdr4.GetValue(5)
            rdr4.Close()
            Dim osno_qnty As Integer = 0
            Dim tulsno As String
            ' Fields are read by position (1 size, 5 quantity, 8 tno), so a change in
            ' sheetdetails column order shifts them.
            str = "select * from  sheetdetails where osno=@osno and quality=@quality and design=@design"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lsrial(i))
            cmd4.Parameters.AddWithValue("@quality", lst2(i))
            cmd4.Parameters.AddWithValue("@design", lst11(i))
            rdr4 = cmd4.ExecuteReader
            While rdr4.Read()
                ' Each sheetdetails row is one size line of the design, and its area is its unit
                ' area times its quantity.
                Dim totlqntysheet As Integer = 0
                Dim totlqntyarea As Decimal = 0

                totlqntysheet = rdr4.GetValue(5)
                Dim siz As String = rdr4.GetValue(1)
                ' tulsno ends up holding the tno of the last row read. It is the only tno used for
                ' the orderoptions lookup below.
                tulsno = rdr4.GetValue(8)

                ' The length code picks the unit passed to calculateArea, which sets cAREA. For
                ' any other code calculateArea is not called, and cAREA keeps whatever value it
                ' last held.
                If lenthord = "M" Then
                    'meter
                    calculateArea(siz, "Meter")
                ElseIf lenthord = "F" Then
                    'Feet
                    calculateArea(siz, "Feet")
                ElseIf lenthord = "Y" Then
                    'Yard
                    calculateArea(siz, "Yard")
                ElseIf lenthord = "I" Then
                    'Inch
                    calculateArea(siz, "Inch")
                ElseIf lenthord = "P" Then
                    'Piece
                    calculateArea(siz, "Piece")
                End If

                ' For example, a unit area of 6 and a quantity of 10 adds 60 to the row's area.
                totlqntyarea = cAREA * totlqntysheet
                totlwdth = totlwdth + totlqntyarea

                osno_qnty = osno_qnty + totlqntysheet
            End While
            rdr4.Close()


            ' qntywse runs across all rows and is written only once, in the total row.
            qntywse = qntywse + osno_qnty  ' all quantity in sheet


            str = "select airno from  orderoptions where osno=@osno and tno=@tno"
            cmd4 = New MySqlCommand(str, con)
            cmd4.Parameters.AddWithValue("@osno", lsrial(i))
            ' When the design had no sheetdetails rows, tulsno is Nothing and an empty string is
            ' sent instead.
            cmd4.Parameters.AddWithValue("@tno", If(tulsno, ""))
            rdr4 = cmd4.ExecuteReader
            ' brnch is cleared for every row so a missing orderoptions row leaves column 14 empty,
            ' not the previous row's value.
            brnch = ""
            Try
                While (rdr4.Read())
                    Exit While
                End While
                ' If orderoptions has no row, GetString throws and the catch closes the reader.
                ' brnch then stays empty for this row.
                brnch = rdr4.GetString(0)
                rdr4.Close()
            Catch ex As Exception
                rdr4.Close()
            End Try

            xlWorkSheet.Cells(k, 1) = i + 1
            xlWorkSheet.Cells(k, 2) = buyerco
            xlWorkSheet.Cells(k, 3) = "'" & lsrial(i)
            xlWorkSheet.Cells(k, 4) = "'" & dleveryDate
            xlWorkSheet.Cells(k, 5) = "'" & Cutin
            xlWorkSheet.Cells(k, 6) = "'" & Recievdate
            xlWorkSheet.Cells(k, 7) = "'" & Unit

            xlWorkSheet.Cells(k, 8) = "'" & lst2(i)
            xlWorkSheet.Cells(k, 9) = "'" & lst11(i)
            ' Column 10 always equals column 11 times 10.74. An M order with area 20 shows 214.8
            ' and 20, while another unit with area 107.4 shows 107.4 and 10.
            If lenthord = "M" Then
                totlqntymtk = totlwdth * 10.74
            Else
                totlqntymtk = totlwdth / 10.74
            End If
            If lenthord = "M" Then
                xlWorkSheet.Cells(k, 10) = totlqntymtk
                xlWorkSheet.Cells(k, 11) = totlwdth
            Else
                xlWorkSheet.Cells(k, 10) = totlwdth
                xlWorkSheet.Cells(k, 11) = totlqntymtk

            End If
            ' Column 12 is the total pieces for this order, quality and design; column 13 is left
            ' blank.
            xlWorkSheet.Cells(k, 12) = osno_qnty

            xlWorkSheet.Cells(k, 14) = brnch

            k = k + 1

        Next i

        ' Leaves one blank row between the last data row and the total row.
        k = k + 1
        xlWorkSheet.Cells(k, 6) = "Total"
        xlWorkSheet.Cells(k, 12) = qntywse


        xlApp.Application.Visible = True

        Try
            ' No separator comes between the report name and the timestamp; errors in the save or
            ' the release are swallowed as in the first report.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\order_status" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)

        Catch ex As Exception

        End Try

    End Function
#End Region

End Class
