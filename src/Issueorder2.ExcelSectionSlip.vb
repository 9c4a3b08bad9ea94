' Builds a printable issue-order slip in Excel from MySQL records for the contractor in cmbid and
' the slip in cmbchallan, and keeps the slip list in step with the chosen contractor.
' printfinIssueOrder3 fills a workbook opened from the IO2.xls template with header details and
' one row per order line. It then groups the line areas by quality, design and color and turns
' them into material totals through materialsetting2. It reads the shared connection con, which
' must already be open, and opens and closes con1 to con4 itself, so those must be closed on
' entry. load_SlipNo runs when the contractor changes and fills cmbchallan with the slip numbers
' that printfinIssueOrder3 later queries, while releaseObject frees the Excel COM objects after
' saving or after an error.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

#Region "Callculate Material for Printing"
    ''' <summary>
    ''' Fills the template, saves it under Common Files\XL_Report with a timestamped name and leaves
    ''' Excel visible. No value is assigned to the result, so callers receive the Boolean default
    ''' False.
    ''' </summary>
    Public Function printfinIssueOrder3() As Boolean
        ' stringname, stringname2, stringname3 and qtya are filled in step, one entry per detail
        ' row: quality, design, color and that row's quantity times area. The same index therefore
        ' describes one printed line.
        Dim stringname As New List(Of String)
        Dim stringname2 As New List(Of String)
        Dim stringname3 As New List(Of String)
        Dim qtya As New List(Of Decimal)
        Dim conv As String = "0"
        Dim seatrow As Integer
        Dim noofsections As Integer
        Dim check As Boolean
        Dim qr As Integer
        Dim s3scount As Integer
        Dim stringname5 As String
        Dim stringname6 As String
        Dim s2s2sstring2 As String
        Dim s2s2sstring1 As String
        Dim App As New Excel.Application
        ' App and Book are created before the Try so that the Catch below can close and release
        ' them.
        Dim Book As Excel.Workbook = App.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\IO2.xls.")
        Dim MySheet As Excel.Worksheet = CType(Book.Worksheets("sheet1"), Excel.Worksheet)
        Try
        ' Header cells: company name and address at the top, contractor id and slip number beside
        ' their labels.
        MySheet.Cells(4, 1) = CompanyNam
        MySheet.Cells(5, 1) = CompanyAddress1
        MySheet.Cells(8, 2) = " " & "" & cmbid.Text
        MySheet.Cells(2, 2) = " " & "" & cmbchallan.Text

        Dim strDate As String
        Dim strDD As String

        Dim oRS28 As MySqlCommand
        Dim str28 As String
        Dim oRd28 As MySqlDataReader
        str28 = "select dat,dd from issueorder where id=@id and slipno=@slipno"
        oRS28 = New MySqlCommand(str28, con)
        oRS28.Parameters.AddWithValue("@id", cmbid.Text)
        oRS28.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        oRd28 = oRS28.ExecuteReader
        ' If several issueorder rows match, each read overwrites strDate and strDD, so the last
        ' row's values reach the sheet; if none match, both stay unassigned.
        While oRd28.Read
            strDate = oRd28.GetString(0)
            strDD = oRd28.GetString(1)
        End While
        MySheet.Cells(7, 2) = strDate
        MySheet.Cells(7, 8) = strDD

        oRd28.Close()

        Dim StrAdd1 As String
        Dim strAdd2 As String
        Dim StrCity As String
        Dim str33 As String
        Dim oRS33 As MySqlCommand
        str33 = "select street,mobile,city from contractor where Cid=@cid"
        oRS33 = New MySqlCommand(str33, con)
        oRS33.Parameters.AddWithValue("@cid", cmbid.Text)
        Dim oRd33 As MySqlDataReader = oRS33.ExecuteReader
        ' Reader errors are absorbed here: the reader is closed in the Catch and again after the
        ' writes, and any fields read before the error still go to the sheet.
        Try
            While oRd33.Read
                StrAdd1 = oRd33.GetString(0)
                strAdd2 = oRd33.GetString(1)
                StrCity = oRd33.GetString(2)
            End While
        Catch ex As Exception
            oRd33.Close()
        End Try
        ' The mobile number is read into strAdd2 and written at row 9 column 6; the city goes to
        ' row 8 column 6.
        MySheet.Cells(9, 2) = " " & "" & StrAdd1
        MySheet.Cells(9, 6) = " " & "" & strAdd2
        MySheet.Cells(8, 6) = " " & "" & "" & StrCity
        oRd33.Close()

        Dim linestr As String
        Dim str1 As String
        Dim cmd As MySqlCommand
        Dim rd As MySqlDataReader

        ' Each issueorder row is one order line: quantity is column 2, the unit letter in len
        ' (column 3) selects the area unit, and paymode (column 6) is passed to calculateArea.
        str1 = "select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno"

        cmd = New MySqlCommand(str1, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        rd = cmd.ExecuteReader
        ' Line rows start at sheet row 16; seatrow advances once per detail row written.
        seatrow = 16

        Dim stringmaterial As New List(Of String)
        Dim materialstring2 As New List(Of String)
        Dim qtyavblstringsame As New List(Of Decimal)
        noofsections = 0
        Dim sheetcount As Integer = 0
        Dim totalArea As Double = 0
        While rd.Read
            ' tno is converted to Integer for the wf parameter, while the tno parameter takes the
            ' raw string; a non-numeric tno throws and ends in the outer Catch.
            Dim tno As Integer = rd.GetString(1)
            osno = rd.GetString(0)
            con1.Open()

            ' RadioButton6 picks the detail source: sheetdetails keyed by osno and tno, or
            ' isudetails keyed by osno, wf and slipno. In both queries columns 0 to 2 are used as
            ' quality, design and color for every later lookup, and column 3 is written to sheet
            ' column 6.
            If RadioButton6.Checked = True Then
                linestr = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Else
                linestr = "select quality, ph, wp,wp, knots from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
            End If

            Dim cmd1 As MySqlCommand = New MySqlCommand(linestr, con1)
            cmd1.Parameters.AddWithValue("@osno", osno)
            cmd1.Parameters.AddWithValue("@tno", rd.GetString(1))
            cmd1.Parameters.AddWithValue("@wf", tno)
            cmd1.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            Dim rd1 As MySqlDataReader
            rd1 = cmd1.ExecuteReader
            ' The P.O. number cell is rewritten for each order line, so the last osno read is the
            ' one shown.
            MySheet.Cells(3, 1) = "P.O.No " & osno
            While rd1.Read
                MySheet.Cells(seatrow, 1) = rd.GetValue(2)
                ' The leading apostrophe makes Excel store quality and design as text, keeping
                ' numeric-looking codes and leading zeros intact.
                MySheet.Cells(seatrow, 2) = "'" & rd1.GetString(0)
                MySheet.Cells(seatrow, 4) = "'" & rd1.GetString(1)
                MySheet.Cells(seatrow, 6) = rd1.GetString(3)

                If rd.GetValue(3) = "M" Then
                    calculateArea(rd.GetString(6), "Meter")
                    conv = "Sq.Meter"
                ElseIf rd.GetValue(3) = "F" Then
                    calculateArea(rd.GetString(6), "Feet")
                    conv = "Sq.Feet"
                ElseIf rd.GetValue(3) = "Y" Then
                    calculateArea(rd.GetString(6), "Yard")
                    conv = "Sq.Yard"
                ElseIf rd.GetValue(3) = "I" Then
                    calculateArea(rd.GetString(6), "Inch")
                    conv = "Sq.Feet"
                ElseIf rd.GetValue(3) = "P" Then
                    calculateArea(rd.GetString(6), "Piece")
                End If
                MySheet.Cells(seatrow, 7) = rd.GetValue(2) * cAREA
                MySheet.Cells(seatrow, 8) = rd1.GetString(2)

                ' totalArea accumulates the same quantity-times-area figure across all lines.
                totalArea += (cAREA * rd.GetDouble(2))

                '''knots'''
                con4.Open()
                ' Knots come from isudetails even when RadioButton6 chose sheetdetails; each row
                ' overwrites cell (36,3), so the last value read remains. con4 is closed on both
                ' the success and error paths.
                Dim cmd4 As MySqlCommand
                Dim rd4 As MySqlDataReader
                cmd4 = New MySqlCommand("select knots from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno", con4)
                cmd4.Parameters.AddWithValue("@osno", osno)
                cmd4.Parameters.AddWithValue("@wf", tno)
                cmd4.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                rd4 = cmd4.ExecuteReader

                Try
                    While rd4.Read
                        MySheet.Cells(36, 3) = rd4.GetString(0)
                    End While
                    con4.Close()
                Catch ex As Exception
                    con4.Close()
                End Try

                '''knots'''
                con2.Open()
                Dim cmd2, cmd3, cmd5 As MySqlCommand
                Dim rd2, rd3, rd8 As MySqlDataReader
                ' sheetcount counts sheetdetails rows sharing this line's quality, design and
                ' color, and the count accumulates across all lines.
                Dim strn As String = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                cmd2 = New MySqlCommand(strn, con2)
                cmd2.Parameters.AddWithValue("@quality", rd1.GetString(0))
                cmd2.Parameters.AddWithValue("@design", rd1.GetString(1))
                cmd2.Parameters.AddWithValue("@color", rd1.GetString(2))

                rd2 = cmd2.ExecuteReader
                While rd2.Read = True
                    sheetcount = sheetcount + 1
                End While
                rd2.Close()
                '''''new material code addition
                Dim str17 As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                ' Materials gathered here are cleared before the grouped material pass, so this
                ' query's results do not reach the totals.
                cmd3 = New MySqlCommand(str17, con2)
                cmd3.Parameters.AddWithValue("@quality", rd1.GetString(0))
                cmd3.Parameters.AddWithValue("@design", rd1.GetString(1))
                cmd3.Parameters.AddWithValue("@color", rd1.GetString(2))
                rd8 = cmd3.ExecuteReader
                Do While rd8.Read = True
                    stringmaterial.Add(rd8.GetString(1))
                    materialstring2.Add(rd8.GetString(2))
                Loop

                rd8.Close()
                con2.Close()
                ' Only the first orderoptions row is used (Exit While); its columns 2, 3 and 4
                ' fill rows 22 to 24 of column 5. An error here closes con2 and the line still
                ' completes.
                Try
                    Dim Str18 As String
                    con2.Open()

                    Str18 = "select * from orderoptions where osno=@osno and tno=@tno"

                    cmd5 = New MySqlCommand(Str18, con2)
                    cmd5.Parameters.AddWithValue("@osno", rd.GetString(0))
                    cmd5.Parameters.AddWithValue("@tno", rd.GetString(1))
                    rd3 = cmd5.ExecuteReader
                    While rd3.Read
                        MySheet.Cells(22, 5) = " " & "" & "" & rd3.GetString(2)
                        MySheet.Cells(23, 5) = " " & "" & "" & rd3.GetString(3)
                        MySheet.Cells(24, 5) = rd3.GetString(4)

                        Exit While
                    End While
                    rd3.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                End Try
                seatrow = seatrow + 1

                ' The three strings and the area-scaled quantity are appended once per detail row,
                ' so the lists stay the same length and index-aligned for the grouping below.
                stringname.Add(rd1.GetString(0))
                stringname2.Add(rd1.GetString(1))
                stringname3.Add(rd1.GetString(2))
                qtya.Add(rd.GetString(2) * cAREA)
            End While
            rd1.Close()
            con1.Close()
        End While
        rd.Close()

        ' Groups detail rows by quality, design and color; a row starts a new group only if no
        ' earlier group matches all three, and the group total sums qtya over every matching row.
        ' Example: rows (Q1,D1,C1,10), (Q1,D1,C1,5) and (Q2,D2,C2,3) give groups (Q1,D1,C1,15) and
        ' (Q2,D2,C2,3). groupingliststring1 holds design, groupingliststring2 quality,
        ' groupstring3 color and quantitysum2 the totals, all at the same index.
        Dim groupingliststring1 As New List(Of String)
        Dim groupingliststring2 As New List(Of String)
        Dim groupstring3 As New List(Of String)
        Dim quantitysum2 As New List(Of Decimal)
        Dim add20 As Decimal = 0
        check = False

        For qr = 0 To stringname2.Count - 1

            If qr = 0 Then
                groupingliststring1.Add(stringname2(qr))
                groupingliststring2.Add(stringname(qr))
                groupstring3.Add(stringname3(qr))
                For s3scount = 0 To qtya.Count - 1
                    If stringname2(qr) = stringname2(s3scount) And stringname3(qr) = stringname3(s3scount) And stringname(qr) = stringname(s3scount) Then
                        add20 = add20 + qtya(s3scount)
                    End If
                Next
                quantitysum2.Add(add20)
            Else

                For s3scount = 0 To groupingliststring1.Count - 1
                    If groupingliststring1(s3scount) = stringname2(qr) And groupstring3(s3scount) = stringname3(qr) And groupingliststring2(s3scount) = stringname(qr) Then
                        check = True
                    End If
                Next

                If check = False Then
                    For s3scount = 0 To qtya.Count - 1
                        If stringname2(qr) = stringname2(s3scount) And stringname3(qr) = stringname3(s3scount) And stringname(qr) = stringname(s3scount) Then
                            add20 = add20 + qtya(s3scount)
                        End If
                    Next
                    groupingliststring1.Add(stringname2(qr))
                    groupingliststring2.Add(stringname(qr))
                    groupstring3.Add(stringname3(qr))
                    quantitysum2.Add(add20)
                End If
            End If
            check = False
            add20 = 0
        Next

        Dim sectionstringsame2 As New List(Of String)
        Dim submaterialstringsame2 As New List(Of String)
        Dim avmaterialstringsame As New List(Of String)
        ' Empties the per-line material lists so only the grouped pass below supplies materials;
        ' qtyavblstringsame is emptied for the same reason.
        stringmaterial.Clear()
        materialstring2.Clear()
        Dim accclr As New List(Of String)
        qtyavblstringsame.Clear()

        Dim rst As MySqlDataReader
        ' For each group, every materialsetting2 row with its quality, design and color adds one
        ' material entry whose need is the row's per-unit quantity times the group total. Example:
        ' a quantity of 0.5 against a group total of 15 gives 7.5.
        For s3scount = 0 To groupingliststring1.Count - 1
            con3.Open()
            Dim add31 As Decimal = 0
            Dim str222 As String = "select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color"
            Dim cmd232 As MySqlCommand = New MySqlCommand(str222, con3)
            cmd232.Parameters.AddWithValue("@quality", groupingliststring2(s3scount))
            cmd232.Parameters.AddWithValue("@design", groupingliststring1(s3scount))
            cmd232.Parameters.AddWithValue("@color", groupstring3(s3scount))
            rst = cmd232.ExecuteReader
            Do While rst.Read

                stringmaterial.Add(rst.GetString(1))
                materialstring2.Add(rst.GetString(2))

                Try
                    ' make_color is read inside Try, so a row whose value cannot be read adds
                    ' an empty string here. accclr stays index-aligned with stringmaterial.
                    accclr.Add(rst.GetString(3))
                Catch ex As Exception
                    accclr.Add("")
                End Try

                ' The string quantity is converted to a number by the multiplication; a
                ' non-numeric value throws and ends in the outer Catch.
                qtyavblstringsame.Add(rst.GetString(0) * quantitysum2(s3scount))
            Loop

            rst.Close()
            con3.Close()
        Next s3scount
        ' quantitysum2 is emptied and reused for material totals, so the group totals are no
        ' longer available past this point.
        quantitysum2.Clear()
        ' Second grouping: entries with the same material and submaterial merge into one total,
        ' and when CheckBox7 is checked make_color must match too. Example: (Yarn, Wool, Red, 7.5)
        ' and (Yarn, Wool, Blue, 2) give one total of 9.5 with CheckBox7 unchecked, two totals
        ' with it checked. The first entry of each combination records it in sectionstringsame2,
        ' submaterialstringsame2 and avmaterialstringsame, with its sum in quantitysum2.
        Dim totalleftover As Decimal = 0
        For qr = 0 To stringmaterial.Count - 1
            Dim add3 As Decimal = 0
            check = False
            If qr = 0 Then
                sectionstringsame2.Add(stringmaterial(qr))
                submaterialstringsame2.Add(materialstring2(qr))
                Try
                    avmaterialstringsame.Add(accclr(qr))
                Catch ex As Exception
                End Try

                For s3scount = 0 To stringmaterial.Count - 1

                    s2s2sstring2 = stringmaterial(s3scount)
                    s2s2sstring1 = materialstring2(s3scount)
                    stringname5 = stringmaterial(qr)
                    stringname6 = materialstring2(qr)
                    totalleftover = qtyavblstringsame(s3scount)

                    ' The first entry always opens a group, and its total sums every entry
                    ' matching it under the same rule applied to later entries.
                    If CheckBox7.Checked = False Then
                        If stringmaterial(qr) = stringmaterial(s3scount) And materialstring2(qr) = materialstring2(s3scount) Then
                            add3 = add3 + qtyavblstringsame(s3scount)
                        End If

                    Else
                        If stringmaterial(qr) = stringmaterial(s3scount) And materialstring2(qr) = materialstring2(s3scount) And accclr(qr) = accclr(s3scount) Then
                            add3 = add3 + qtyavblstringsame(s3scount)
                        End If
                    End If
                Next s3scount

                quantitysum2.Add(add3)
                add3 = 0

            Else

                add3 = 0

                For s3scount = 0 To sectionstringsame2.Count - 1
                    If CheckBox7.Checked = False Then
                        If sectionstringsame2(s3scount) = stringmaterial(qr) And submaterialstringsame2(s3scount) = materialstring2(qr) Then
                            check = True
                        End If
                    Else
                        If sectionstringsame2(s3scount) = stringmaterial(qr) And submaterialstringsame2(s3scount) = materialstring2(qr) And avmaterialstringsame(s3scount) = accclr(qr) Then
                            check = True
                        End If
                    End If
                Next

                If check = False Then
                    For s3scount = 0 To stringmaterial.Count - 1
                        s2s2sstring2 = stringmaterial(s3scount)
                        s2s2sstring1 = materialstring2(s3scount)
                        stringname5 = stringmaterial(qr)
                        stringname6 = materialstring2(qr)
                        totalleftover = qtyavblstringsame(s3scount)
                        If CheckBox7.Checked = False Then
                            If stringmaterial(qr) = stringmaterial(s3scount) And materialstring2(qr) = materialstring2(s3scount) Then
                                add3 = add3 + qtyavblstringsame(s3scount)
                            End If
                        Else
                            If stringmaterial(qr) = stringmaterial(s3scount) And materialstring2(qr) = materialstring2(s3scount) And accclr(qr) = accclr(s3scount) Then
                                add3 = add3 + qtyavblstringsame(s3scount)
                            End If
                        End If
                    Next s3scount
                    sectionstringsame2.Add(stringmaterial(qr))
                    submaterialstringsame2.Add(materialstring2(qr))
                    Try
                        avmaterialstringsame.Add(accclr(qr))
                    Catch ex As Exception
                    End Try
                    quantitysum2.Add(add3)
                End If
            End If
            add3 = 0
            check = False
        Next qr

        ' totw1 ends up as seatrow + 1 and is kept in cln so each material pass below starts from
        ' it.
        Dim totw1 As Integer = seatrow + 3
        totw1 = totw1 - 2
        Dim stringmaterial3same As New List(Of String)
        Dim stringmaterial2same As New List(Of String)
        check = False
        ' Third grouping: distinct quality and design pairs, ignoring color; Exit For stops the
        ' scan at the first match. Example: groups (Q1,D1,C1) and (Q1,D1,C2) yield one pair
        ' (Q1,D1).
        For qr = 0 To groupingliststring2.Count - 1
            If qr = 0 Then
                stringmaterial3same.Add(groupingliststring2(qr))
                stringmaterial2same.Add(groupingliststring1(qr))
            Else
                For s3scount = 0 To stringmaterial3same.Count - 1
                    If stringmaterial2same(s3scount) = groupingliststring1(qr) And stringmaterial3same(s3scount) = groupingliststring2(qr) Then
                        check = True
                        Exit For
                    End If
                Next s3scount
                If check = False Then
                    stringmaterial3same.Add(groupingliststring2(qr))
                    stringmaterial2same.Add(groupingliststring1(qr))
                End If
            End If

            check = False
        Next qr
        Dim dummy As Integer = 0
        Dim cln As Integer = totw1
        Dim oRS44 As MySqlCommand
        Dim str44 As String
        Dim oRd44 As MySqlDataReader
        ' For each distinct material in materialsetting2, every quality and design pair is checked
        ' for a quantity row, and dummy counts materials used by at least one pair. totw1 is reset
        ' to cln at each material, so after the loop it still equals cln.
        str44 = "select distinct(material) from materialsetting2 order by material"
        oRS44 = New MySqlCommand(str44, con)
        oRd44 = oRS44.ExecuteReader
        While oRd44.Read
            totw1 = cln
            Dim trueorfalse As Boolean = False
            For s3scount = 0 To stringmaterial3same.Count - 1
                Dim needqty As Decimal = 0
                Dim reqbase As Boolean = False
                con1.Open()
                Dim oRS55 As MySqlCommand
                Dim str55 As String
                Dim oRd55 As MySqlDataReader
                str55 = "select quantity from materialsetting2 where quality=@quality and design=@design and material=@material"
                oRS55 = New MySqlCommand(str55, con1)
                oRS55.Parameters.AddWithValue("@quality", stringmaterial3same(s3scount))
                oRS55.Parameters.AddWithValue("@design", stringmaterial2same(s3scount))
                oRS55.Parameters.AddWithValue("@material", oRd44.GetString(0))
                oRd55 = oRS55.ExecuteReader
                Try
                    ' The read loop only flags that a row exists; needqty is read after it, any
                    ' error from that read is absorbed by the empty Catch, and Finally closes con1
                    ' and the reader on every path.
                    Do While oRd55.Read
                        trueorfalse = True
                        reqbase = True
                    Loop
                    needqty = oRd55.GetValue(0)
                Catch ex As Exception
                Finally
                    con1.Close()
                    oRd55.Close()
                End Try
            Next s3scount
            If trueorfalse = True Then dummy = dummy + 1
        End While
        oRd44.Close()
        ' This moves seatrow one row down. Example: after five lines at rows 16 to 20, seatrow is
        ' 21, totw1 is 22, and seatrow becomes 22.
        If totw1 > seatrow Then seatrow = totw1
        Catch ex As Exception
            con1.Close()
            con2.Close()
            con3.Close()
            con4.Close()
            con.Close()
            con.Open()
            Book.Close(False)
            App.Quit()
            releaseObject(MySheet)
            releaseObject(Book)
            releaseObject(App)
            Throw
        End Try
        ' Visible is set before saving, so the filled workbook stays open in the visible Excel
        ' window after the save.
        App.Application.Visible = True

        Try
            ' The name format uses underscores because Windows file names cannot contain slashes
            ' or colons. H is a 24-hour field, so saves at the same clock minute in the morning
            ' and afternoon get different names.
            Book.SaveAs(Application.StartupPath & "\" & "Common Files\XL_Report\" & " " & "Issuorder_report-_" & Format(Date.Now, "d_M_yyyy H_m"))
            ' The references are released whether SaveAs succeeds or throws; a failed save is not
            ' reported to the caller.
            releaseObject(App)
            releaseObject(Book)
            releaseObject(MySheet)

        Catch ex As Exception
            releaseObject(App)
            releaseObject(Book)
            releaseObject(MySheet)
        End Try
    End Function

    ''' <summary>
    ''' Decrements the COM reference count of an Excel object. Setting obj to Nothing affects only
    ''' this ByVal copy, and GC.Collect in Finally runs whether the release succeeded or threw.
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

#End Region

    ''' <summary>
    ''' Changing the contractor reloads the slip list, so cmbchallan offers only slips of the
    ''' selected id.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cmbid.SelectedIndexChanged
        load_SlipNo()
    End Sub
    ''' <summary>
    ''' Clears and refills both the dropdown items and the autocomplete source with the distinct
    ''' slip numbers for cmbid.Text, in ascending order. It uses con, which must already be open,
    ''' and closes the reader on both success and error. An error can leave the lists partly filled,
    ''' and since no value is assigned, the result is False.
    ''' </summary>
    Public Function load_SlipNo() As Boolean
        cmbchallan.Items.Clear()
        cmbchallan.AutoCompleteCustomSource.Clear()
        Dim str4 As String = "select distinct(slipno) from issueorder where id=@id order by slipno"
        Dim cmd4 As MySqlCommand = New MySqlCommand(str4, con)
        cmd4.Parameters.AddWithValue("@id", cmbid.Text)
        Dim rd4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            While rd4.Read
                cmbchallan.Items.Add(rd4.GetString(0))
                cmbchallan.AutoCompleteCustomSource.Add(rd4.GetString(0))
            End While

            rd4.Close()
        Catch ex As Exception
            rd4.Close()
        End Try
    End Function
    ''' <summary>
    ''' Hides the print panel.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button11.Click
        panelprint.Visible = False
    End Sub

    ''' <summary>
    ''' When cbSubJobOrder is unchecked, order data is reloaded whatever CheckBox1's state, since
    ''' both branches call LoadOrderData. The radio toggle below also acts the same for both
    ''' CheckBox1 states: it swaps the selection between RadioButton1 and RadioButton5 and does
    ''' nothing if neither is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cbSubJobOrder.Checked Then

        Else
            If CheckBox1.Checked Then
                LoadOrderData()
            Else
                LoadOrderData()
            End If
        End If
        If CheckBox1.Checked = True Then
            If RadioButton1.Checked Then
                RadioButton5.Checked = True
            ElseIf RadioButton5.Checked Then
                RadioButton1.Checked = True
            End If
        Else
            If RadioButton1.Checked Then
                RadioButton5.Checked = True
            ElseIf RadioButton5.Checked Then
                RadioButton1.Checked = True
            End If
        End If
    End Sub

End Class
