' Builds an open-balance report in an Excel workbook for the order number typed in txtodrno. It
' first walks sheetdetails with nested distinct queries (quality, then design, then size, then
' color) to collect every combination. For each combination it then sums the ordered quantity,
' counts in-stock finished pieces, sums the issued quantity across its tno values and sums the
' packed quantity, writing one row per combination. The nested readers are spread over con, con1
' and con2, because a connection can serve only one open reader at a time. con must already be
' open, while con1 and con2 are opened and closed inside the loops.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in load_pobalsz: when checked, the issued total found for each tno is also written
    ''' back to sheetdetails.isueqnty.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Expects con to be open and con1 and con2 to be closed on entry, since the loops call Open on
    ''' them. Ends by showing and saving the workbook rather than returning a value.
    ''' </summary>
    Public Function load_pobalsz()

        Dim oXL As Excel.Application
        Dim oWB As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        oXL = New Excel.ApplicationClass
        ' Data rows are written from row 5 down, below the company name in row 1 and the order
        ' number in row 3.
        oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Report Open PO Balance2.xls")
        oSheet = oWB.Worksheets("sheet1")
        Dim rowindex, cnt, m, m1, m3, izz, unipoc, count As Integer
        rowindex = 5
        Dim p As Integer
        p = 0
        cnt = 1
        Dim dr As MySqlDataReader
        Dim cmd As New MySqlCommand
        Dim sp As String
        Dim co As String
        Dim lis As New List(Of String)
        ' lis1, lis3, lis5 and lis11 become parallel lists of quality, design, size and color,
        ' holding one entry per combination. lis2 holds the distinct qualities and lis6 the tno
        ' values of the current combination.
        Dim lis1 As New List(Of String)
        Dim lis2 As New List(Of String)
        Dim lis3 As New List(Of String)
        Dim lis4 As New List(Of String)
        Dim lis5 As New List(Of String)
        Dim lis6 As New List(Of String)
        Dim lis11 As New List(Of String)
        Dim du As String

        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(3, 1) = " Order No   " & txtodrno.Text
        sp = "select distinct(quality) from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(sp, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            lis2.Add(dr.GetString(0))

        End While
        dr.Close()
        For k As Integer = 0 To lis2.Count - 1
            co = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd = New MySqlCommand(co, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", lis2(k))
            dr = cmd.ExecuteReader

            ' dr keeps con busy while it is open, so the size query runs on con1 and the color
            ' query on con2.
            While dr.Read
                con1.Open()
                sp = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                cmd = New MySqlCommand(sp, con1)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@quality", lis2(k))
                cmd.Parameters.AddWithValue("@design", dr.GetString(0))
                Dim dr1 As MySqlDataReader
                dr1 = cmd.ExecuteReader
                ' If anything fails while reading sizes, dr1 and con1 are closed and the error is
                ' swallowed. The next design continues, and any combinations already gathered stay
                ' in the lists.
                Try
                    While dr1.Read
                        con2.Open()
                        co = "select distinct(color) from  sheetdetails where siz=@siz and osno=@osno and quality=@quality and design=@design"
                        Dim cmd2 As New MySqlCommand(co, con2)
                        cmd2.Parameters.AddWithValue("@siz", dr1.GetString(0))
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@quality", lis2(k))
                        cmd2.Parameters.AddWithValue("@design", dr.GetString(0))
                        Dim dr2 As MySqlDataReader
                        dr2 = cmd2.ExecuteReader
                        Try
                            While dr2.Read

                                ' Every color row appends to all four lists, so they stay aligned
                                ' by index. For example, one quality with 2 designs, 2 sizes each
                                ' and 3 colors each yields 12 entries.
                                lis11.Add(dr2.GetString(0))
                                lis5.Add(dr1.GetString(0))
                                lis1.Add(lis2(k))
                                lis3.Add(dr.GetString(0))
                            End While
                        Catch ex As Exception
                        Finally
                            dr2.Close()
                            con2.Close()
                        End Try
                    End While
                    dr1.Close()
                    con1.Close()
                Catch ex As Exception
                    dr1.Close()
                    con1.Close()
                End Try
            End While
            dr.Close()

        Next
        lis2.Clear()
        ' Each k1 is one combination and one sheet row, with its serial number k1 + 1 in column 1.
        ' p, m and m1 are reset so totals do not carry over.
        For k1 As Integer = 0 To lis1.Count - 1
            lis6.Clear()
            p = 0
            m = 0
            m1 = 0
            sp = "select quantity from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz "

            cmd = New MySqlCommand(sp, con)
            cmd.Parameters.AddWithValue("@color", lis11(k1))
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", lis1(k1))
            cmd.Parameters.AddWithValue("@design", lis3(k1))
            cmd.Parameters.AddWithValue("@siz", lis5(k1))
            dr = cmd.ExecuteReader
            While dr.Read

                ' Each quantity is read as a string and converted implicitly to a number while
                ' being added to the ordered total.
                p = p + dr.GetString(0)
            End While
            dr.Close()
            oSheet.Cells(rowindex, 1) = k1 + 1
            oSheet.Cells(rowindex, 2) = " " & lis1(k1)
            oSheet.Cells(rowindex, 3) = " " & lis3(k1)
            oSheet.Cells(rowindex, 4) = " " & lis11(k1)
            oSheet.Cells(rowindex, 5) = " " & lis5(k1)
            oSheet.Cells(rowindex, 6) = " " & txtodrno.Text
            Dim da As String
            sp = "select dat,dd from  ordersheet where osno=@osno "
            cmd = New MySqlCommand(sp, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            dr = cmd.ExecuteReader
            ' Only the first ordersheet row is used. dat goes to column 7, and dd is kept in da
            ' for column 14.
            If dr.Read Then
                da = dr.GetString(1)

                oSheet.Cells(rowindex, 7) = " " & dr.GetString(0)
            End If
            dr.Close()
            oSheet.Cells(rowindex, 8) = p
            ' m keeps the ordered total, because p is reused as a counter below.
            m = p

            p = 0
            ' Counts finished-stock rows flagged instock=1 for this combination; the count goes to
            ' column 11.
            sp = "select instock from  finishedstock where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz and instock=1 "
            cmd = New MySqlCommand(sp, con)
            cmd.Parameters.AddWithValue("@color", lis11(k1))
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", lis1(k1))
            cmd.Parameters.AddWithValue("@design", lis3(k1))
            cmd.Parameters.AddWithValue("@siz", lis5(k1))
            dr = cmd.ExecuteReader
            While dr.Read
                p += 1
            End While
            dr.Close()
            oSheet.Cells(rowindex, 11) = p
            m3 = p
            p = 0

            Try
                ' Gathers the distinct tno values of this combination into lis6. Errors are
                ' rethrown, ending the report.
                sp = "select distinct(tno) from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz"
                cmd = New MySqlCommand(sp, con)
                cmd.Parameters.AddWithValue("@color", lis11(k1))
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@quality", lis1(k1))
                cmd.Parameters.AddWithValue("@design", lis3(k1))
                cmd.Parameters.AddWithValue("@siz", lis5(k1))
                dr = cmd.ExecuteReader
                While dr.Read
                    lis6.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
                Throw
            Finally
                dr.Close()
            End Try

            ' Sums issueorder quantities per tno and accumulates them in m1. For example, a tno
            ' with 10 issued and another with 5 give m1 = 15. With m = 40, column 10 then shows a
            ' balance of 25.
            For i As Integer = 0 To lis6.Count - 1

                sp = "select quantity from  issueorder where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(sp, con)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@tno", lis6(i))
                dr = cmd.ExecuteReader
                p = 0
                While dr.Read
                    p = p + dr.GetString(0)
                End While
                dr.Close()

                If CheckBox2.Checked = True Then
                    ' The update matches only osno and tno, so every sheetdetails row carrying
                    ' that tno receives the same total.
                    du = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
                    Dim cmd1 = New MySqlCommand(du, con)
                    cmd1.Parameters.AddWithValue("@isueqnty", CStr(p))
                    cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                    cmd1.Parameters.AddWithValue("@tno", lis6(i))
                    cmd1.ExecuteNonQuery()
                End If
                m1 = m1 + p

            Next

            oSheet.Cells(rowindex, 9) = m1

            count = 0
            count = m - m1

            oSheet.Cells(rowindex, 10) = count
            unipoc = 0

            ' packingdetail names its columns OrderNo and size instead of osno and siz.
            sp = "select quantity from  packingdetail where color=@color and OrderNo=@osno and quality=@quality and design=@design and size=@siz"

            cmd = New MySqlCommand(sp, con)
            cmd.Parameters.AddWithValue("@color", lis11(k1))
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", lis1(k1))
            cmd.Parameters.AddWithValue("@design", lis3(k1))
            cmd.Parameters.AddWithValue("@siz", lis5(k1))
            dr = cmd.ExecuteReader
            ' A read error here is swallowed, leaving unipoc with whatever was summed before it.
            Try
                While dr.Read
                    unipoc = unipoc + dr.GetString(0)
                End While
            Catch ex As Exception
            Finally
                dr.Close()
            End Try


            oSheet.Cells(rowindex, 12) = unipoc
            ' Column 13 is ordered minus packed. For example, 40 ordered and 30 packed gives 10.
            oSheet.Cells(rowindex, 13) = m - unipoc
            oSheet.Cells(rowindex, 14) = " " & da


            rowindex = rowindex + 1

        Next
        ' Excel is made visible before saving, so the user sees the report even if the save fails.
        oXL.Application.Visible = True
        Try
            ' The file name ends with the current day, month, year, hour, minute and second, so
            ' repeated runs do not overwrite each other. A save error is shown in a message box.
            oWB.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs whether or not the save succeeded. Only the COM references are released, and
            ' the workbook stays open in the visible Excel window.
            releaseObject(oXL)
            releaseObject(oWB)
            releaseObject(oSheet)
        End Try

    End Function
End Class
