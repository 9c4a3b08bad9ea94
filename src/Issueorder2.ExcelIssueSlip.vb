' Builds a printable issue slip in Excel for the contractor id and slip number entered on the
' form, filling a template sheet from MySQL. It writes the header fields, then one row per carpet
' line with its area. It then groups those lines by quality, design and colour and sums their
' area. Each group's area is multiplied by the per-area quantities in materialsetting2, and the
' results are grouped again by material and submaterial (and by colour when CheckBox7 is checked)
' to list required, issued, returned and balance quantities. The row counter l carries the sheet
' position from one section to the next.
Imports MySql.Data.MySqlClient
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Num2Alpha
Imports System.DBNull
Imports Microsoft.Office.Interop
Imports System.Text
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills the open template, makes Excel visible and saves a timestamped copy. Any exception
    ''' while filling the sheet closes every connection, reopens con, closes the workbook without
    ''' saving, quits Excel and is then rethrown.
    ''' </summary>
    Public Function printfinIssueOrder() As Boolean
        Dim street As String
        Dim mobr As String
        Dim orderNo As String
        Dim l As Integer
        Dim newlist2 As New List(Of String)
        Dim newlist6 As New List(Of String)
        Dim newlist4 As New List(Of String)
        Dim newlist3 As New List(Of Decimal)
        Dim designs As New List(Of String)
        Dim qualities As New List(Of String)
        Dim r_area1 As Decimal
        Dim colors As New List(Of String)
        Dim clist As New List(Of Decimal)
        Dim newlist5 As New List(Of String)
        Dim newlist10 As New List(Of String)
        Dim newlist11 As New List(Of String)
        Dim ck7 As Boolean
        Dim temp1, temp2 As String
        Dim ks As Integer = 0
        Dim coss1 As Decimal = 0I

        ' Every query below reads the id and slip number from cmbid and cmbchallan, so the
        ' text-box values are copied there first.
        Me.cmbid.Text = Me.txtId.Text
        Me.cmbchallan.Text = Me.txtSlipNo.Text

        ' mq holds the area unit label appended to each line's area. The Integer 0 converts to the
        ' string "0", which stays as the label until a unit code sets it.
        Dim mq As String = 0

        ' A new Excel instance opens one of two templates, chosen by CheckBox9. All cell
        ' coordinates below assume that template's layout.
        Dim CisNp As New Excel.Application
        Dim CisWs As Excel.Workbook
        Dim CisSht As Excel.Worksheet
        If Me.CheckBox9.Checked = True Then
            CisWs = CisNp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\issurder2.xls.")
        Else
            CisWs = CisNp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\issurder.xls.")
        End If

        CisSht = CisWs.Worksheets("sheet1")
        ' Everything up to the footer runs inside this Try, so a failure at any step reaches the
        ' cleanup in the Catch.
        Try
        CisSht.Cells(1, 1) = TORVAVIK.components.CompanyNam
        CisSht.Cells(2, 1) = TORVAVIK.components.CompanyAddress1


        CisSht.Cells(7, 2) = " " & Me.cmbid.Text
        CisSht.Cells(6, 2) = " " & Me.cmbchallan.Text

        Dim query, issueDate, deldtr As String
        ' The header fields come from whichever matching issueorder row is read last. If no row
        ' matches, the date and order cells show only their labels.
        query = "select dat,dd,osno from issueorder where id=@id and slipno=@slipno"
        Dim headerCmd As New MySqlCommand(query, TORVAVIK.components.con)
        headerCmd.Parameters.AddWithValue("@id", Me.cmbid.Text)
        headerCmd.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
        Dim dar7 As MySqlDataReader = headerCmd.ExecuteReader
        While (dar7.Read())
            issueDate = dar7.GetString(0)
            deldtr = dar7.GetString(1)
            orderNo = dar7.GetString(2)
        End While

        CisSht.Cells(6, 7) = "Isu.Date: " & issueDate
        CisSht.Cells(6, 4) = "Order No: " & orderNo
        CisSht.Cells(7, 7) = "Del.Date: " & deldtr
        dar7.Close()
        ' The contractor is looked up by the same id used for the issue order. Only the street is
        ' written to the sheet.
        Dim cs2 As String = "select street,mobile from contractor where Cid=@cid"
        Dim cam12 As New MySqlCommand(cs2, TORVAVIK.components.con)
        cam12.Parameters.AddWithValue("@cid", Me.cmbid.Text)
        Dim dar3 As MySqlDataReader = cam12.ExecuteReader
        While (dar3.Read())
            street = dar3.GetString(0)
            mobr = dar3.GetString(1)
        End While
        CisSht.Cells(8, 2) = street
        dar3.Close()

        ' Each issueorder row for this slip gives a carpet number, quantity, unit code (len) and
        ' the value passed to calculateArea (paymode). These drive one or more line rows each.
        query = "select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno"
        Dim cam0 As New MySqlCommand(query, TORVAVIK.components.con)
        cam0.Parameters.AddWithValue("@id", Me.cmbid.Text)
        cam0.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
        Dim dar2 As MySqlDataReader = cam0.ExecuteReader
        ' Carpet lines start at sheet row 13, just below the template header.
        l = 13
        newlist10.Clear()
        newlist6.Clear()
        newlist3.Clear()
        Dim n, k As Integer
        n = 0
        k = 0
        Dim sqft As Double = 0
        While (dar2.Read())
            ' The carpet number is read as an Integer so that it can be matched against the wf
            ' column when the line details come from isudetails.
            Dim yno As Integer = dar2.GetString(1)
            orderNo = dar2.GetString(0)
            ' MySQL Connector allows only one open reader per connection, and dar2 keeps
            ' TORVAVIK.components.con busy. So each nested query level uses its own connection: con1 for
            ' line details, con2 for material settings and con3 for requirements.
            TORVAVIK.components.con1.Open()
            ' RadioButton6 picks where the line details come from. sheetdetails is matched by
            ' order and carpet number. isudetails is matched by order, wf and slip number, and its
            ' third column is wp rather than color.
            If Me.RadioButton6.Checked = True Then
                query = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Else
                query = "select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
            End If
            Dim cms0 As New MySqlCommand(query, TORVAVIK.components.con1)
            cms0.Parameters.AddWithValue("@osno", orderNo)
            cms0.Parameters.AddWithValue("@tno", dar2.GetString(1))
            cms0.Parameters.AddWithValue("@wf", yno)
            cms0.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
            Dim lineReader As MySqlDataReader = cms0.ExecuteReader

            While (lineReader.Read())
                ' The leading apostrophe makes Excel keep quality and design as text, so codes
                ' that look numeric are not converted.
                CisSht.Cells(l, 1) = "'" & lineReader.GetString(0)
                CisSht.Cells(l, 2) = "'" & lineReader.GetString(1)
                CisSht.Cells(l, 3) = lineReader.GetString(2)
                CisSht.Cells(l, 4) = dar2.GetString(6)
                CisSht.Cells(l, 5) = dar2.GetString(2)
                ' The quantity is added once for every detail row the issue row matches, not once
                ' per issue row.
                ks = ks + dar2.GetString(2)
                ' The unit code decides which unit calculateArea is asked for and which label
                ' follows the area. "I" is labelled Sq.Feet. "P" sets no label, so it keeps the
                ' previous line's label, or "0" on the first line.
                If dar2.GetValue(3) = "M" Then
                    calculateArea(dar2.GetString(6), "Meter")
                    mq = "Sq.Meter"
                ElseIf dar2.GetValue(3) = "F" Then
                    calculateArea(dar2.GetString(6), "Feet")
                    mq = "Sq.Feet"
                ElseIf dar2.GetValue(3) = "Y" Then
                    calculateArea(dar2.GetString(6), "Yard")
                    mq = "Sq.Yard"
                ElseIf dar2.GetValue(3) = "I" Then
                    calculateArea(dar2.GetString(6), "Inch")
                    mq = "Sq.Feet"
                ElseIf dar2.GetValue(3) = "P" Then
                    calculateArea(dar2.GetString(6), "Piece")
                End If

                ' Line area is quantity times the per-piece area read from TORVAVIK.components.cAREA. For
                ' example, 3 pieces × 24 gives 72.
                CisSht.Cells(l, 6) = dar2.GetString(2) * Convert.ToDouble(TORVAVIK.components.cAREA) & " " & mq
                ' coss1 keeps the running area total for the Total row written after the lines.
                coss1 = coss1 + dar2.GetString(2) * Convert.ToDouble(TORVAVIK.components.cAREA)
                sqft = sqft + Convert.ToDouble(TORVAVIK.components.cAREA) * dar2.GetDouble(2)

                ' con2 is opened and closed around each use, so the next line's Open does not find
                ' it already open.
                TORVAVIK.components.con2.Open()
                ' RadioButton7 decides whether colour is part of the match against sheetdetails
                ' and materialsetting2 here.
                If Me.RadioButton7.Checked = True Then
                    query = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                Else
                    query = "select * from sheetdetails where quality=@quality and design=@design"
                End If

                Dim ncm2 As New MySqlCommand(query, TORVAVIK.components.con2)
                ncm2.Parameters.AddWithValue("@quality", lineReader.GetString(0))
                ncm2.Parameters.AddWithValue("@design", lineReader.GetString(1))
                ncm2.Parameters.AddWithValue("@color", lineReader.GetString(2))
                Dim ndt2 As MySqlDataReader = ncm2.ExecuteReader
                While (ndt2.Read())
                    n = n + 1
                End While
                ndt2.Close()
                If Me.RadioButton7.Checked = True Then
                    query = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                Else
                    query = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"
                End If

                Dim ncm1 As New MySqlCommand(query, TORVAVIK.components.con2)
                ncm1.Parameters.AddWithValue("@quality", lineReader.GetString(0))
                ncm1.Parameters.AddWithValue("@design", lineReader.GetString(1))
                ncm1.Parameters.AddWithValue("@color", lineReader.GetString(2))
                Dim ndt1 As MySqlDataReader = ncm1.ExecuteReader
                While (ndt1.Read())
                    newlist6.Add(ndt1.GetString(1))
                    newlist10.Add(ndt1.GetString(2))
                End While
                ndt1.Close()
                TORVAVIK.components.con2.Close()
                TORVAVIK.components.con2.Open()
                ' This sum always matches on colour, whatever RadioButton7 says. The result goes
                ' to column 7 with three decimals.
                query = "select sum(quantity) from materialsetting2 where quality=@quality and design=@design and color=@color "

                Dim ncm As New MySqlCommand(query, TORVAVIK.components.con2)
                ncm.Parameters.AddWithValue("@quality", lineReader.GetString(0))
                ncm.Parameters.AddWithValue("@design", lineReader.GetString(1))
                ncm.Parameters.AddWithValue("@color", lineReader.GetString(2))
                Dim ndt As MySqlDataReader = ncm.ExecuteReader
                Try

                    While (ndt.Read())
                    End While
                    ' If reading or converting the sum throws, the exception is swallowed and
                    ' column 7 stays empty for this line.
                    Try
                        Dim nhl As Decimal = ndt.GetString(0)
                        CisSht.Cells(l, 7) = Format(nhl, "0.000")
                    Catch ex As Exception
                    End Try

                Catch ex As Exception

                Finally
                    ' The Finally closes con2 even when the sum query fails, because the next
                    ' detail row opens it again.
                    ndt.Close()
                    TORVAVIK.components.con2.Close()
                End Try
                l = l + 1

                ' newlist2, newlist4, newlist5 and newlist3 grow together, one entry per written
                ' line. Index i in each holds that line's quality, design, colour and area.
                newlist2.Add(lineReader.GetString(0))
                newlist4.Add(lineReader.GetString(1))
                If Me.RadioButton6.Checked = True Then
                    newlist5.Add(lineReader.GetString(2))
                Else
                    newlist5.Add(lineReader.GetString(2))
                End If
                newlist3.Add(dar2.GetString(2) * Convert.ToDouble(TORVAVIK.components.cAREA))
            End While
            lineReader.Close()

            ' con1 is closed for each issue row so that the Open at the top of the next iteration
            ' succeeds.
            TORVAVIK.components.con1.Close()
        End While
        dar2.Close()
        ' The Total row sits directly under the last line: quantity total in column 5 and area
        ' total in column 6.
        CisSht.Cells(l, 4) = "Total"
        CisSht.Cells(l, 5) = ks
        CisSht.Cells(l, 6) = coss1
        ' The counters and group lists are reset so they can be reused for the material section.
        ks = 0
        coss1 = 0
        designs = New List(Of String)
        qualities = New List(Of String)
        colors = New List(Of String)
        clist = New List(Of Decimal)
        r_area1 = 0

        ' This collapses lines with the same design, colour and quality into one group, in
        ' first-seen order, and sums their areas into clist. For example, lines (Q1,D1,Red,10),
        ' (Q1,D1,Red,5) and (Q2,D1,Red,8) give the groups Q1/D1/Red = 15 and Q2/D1/Red = 8.
        Dim ck2 As Boolean = False
        For a = 0 To newlist4.Count - 1
            If a = 0 Then
                designs.Add(newlist4(a))
                qualities.Add(newlist2(a))
                colors.Add(newlist5(a))
                For Q = 0 To newlist3.Count - 1
                    If newlist4(a) = newlist4(Q) And newlist5(a) = newlist5(Q) And newlist2(a) = newlist2(Q) Then
                        r_area1 = r_area1 + newlist3(Q)
                    End If
                Next
                clist.Add(r_area1)
            Else
                ' A later line is skipped if its triple is already in designs, qualities and
                ' colors. Otherwise all its matches are summed and a new group is appended.
                For R = 0 To designs.Count - 1
                    If designs(R) = newlist4(a) And colors(R) = newlist5(a) And qualities(R) = newlist2(a) Then
                        ck2 = True
                    End If
                Next
                If ck2 = False Then
                    For R = 0 To newlist3.Count - 1
                        If newlist4(a) = newlist4(R) And newlist5(a) = newlist5(R) And newlist2(a) = newlist2(R) Then
                            r_area1 = r_area1 + newlist3(R)
                        End If
                    Next
                    designs.Add(newlist4(a))
                    qualities.Add(newlist2(a))
                    colors.Add(newlist5(a))
                    clist.Add(r_area1)
                End If
            End If
            ck2 = False
            r_area1 = 0
        Next
        ck7 = False

        ' The material section starts one row below the Total row.
        CisSht.Cells(l + 1, 1) = "Required Yarn / Raw Materials ->"
        Dim cuust, cuudst, cuuclr As New List(Of String)

        Dim cmbb As MySqlCommand
        Dim st2 As String
        Dim s1 As String
        Dim s2 As String

        ' The lists are emptied for reuse. newlist6, newlist10 and newlist11 now hold material,
        ' submaterial and make_color, and newlist3 holds the required quantity of each
        ' materialsetting2 row.
        newlist6.Clear()
        newlist10.Clear()
        newlist11.Clear()
        newlist3.Clear()
        For a = 0 To designs.Count - 1
            ' con3 is opened and closed for each group. It is not needed as a separate connection
            ' for nesting, because no other reader is open at this point.
            TORVAVIK.components.con3.Open()
            Dim reqtys As Decimal = 0
            st2 = "select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color"
            cmbb = New MySqlCommand(st2, TORVAVIK.components.con3)
            cmbb.Parameters.AddWithValue("@quality", qualities(a))
            cmbb.Parameters.AddWithValue("@design", designs(a))
            cmbb.Parameters.AddWithValue("@color", colors(a))

            Dim dar As MySqlDataReader = cmbb.ExecuteReader
            While (dar.Read())

                newlist6.Add(dar.GetString(1))
                newlist10.Add(dar.GetString(2))
                ' make_color can be NULL, and then GetString throws and an empty string is
                ' added, so newlist11 stays index-aligned with newlist6.
                Try
                    newlist11.Add(dar.GetString(3))
                Catch ex As Exception
                    newlist11.Add("")
                End Try
                ' The required amount is the per-area quantity times the group's summed area. For
                ' example, 0.5 × 15 gives 7.5.
                newlist3.Add(dar.GetString(0) * Convert.ToDouble(clist(a)))


            End While
            dar.Close()
            TORVAVIK.components.con3.Close()
        Next
        ' clist is reused to hold the combined required quantity of each distinct material.
        clist.Clear()
        Dim kq1 As Decimal = 0
        Dim kqty3 As Decimal = 0
        Dim kqty4 As Decimal = 0


        ' This combines materialsetting2 rows that share material and submaterial, and also
        ' make_color when CheckBox7 is checked, into cuust, cuudst, cuuclr and clist in first-seen
        ' order. For example, Wool/White rows of 7.5 and 4 give a single entry of 11.5.
        For r = 0 To newlist6.Count - 1
            Dim reqtyl As Decimal = 0
            reqtyl = 0
            ck2 = False
            If r = 0 Then
                cuust.Add(newlist6(r))
                cuudst.Add(newlist10(r))
                Try
                    cuuclr.Add(newlist11(r))
                Catch ex As Exception
                End Try
                For a = 0 To newlist6.Count - 1
                    s2 = newlist6(a)
                    s1 = newlist10(a)
                    temp1 = newlist6(r)
                    temp2 = newlist10(r)
                    kq1 = newlist3(a)
                    If CheckBox7.Checked = False Then
                        If newlist6(r) = newlist6(a) And newlist10(r) = newlist10(a) Then
                            reqtyl = reqtyl + newlist3(a)
                        End If
                    Else
                        If newlist6(r) = newlist6(a) And newlist10(r) = newlist10(a) And newlist11(r) = newlist11(a) Then
                            reqtyl = reqtyl + newlist3(a)
                        End If
                    End If

                Next
                clist.Add(reqtyl)
                reqtyl = 0
            Else
                reqtyl = 0
                ' If any earlier entry already has this key, ck2 is set and the row adds nothing.
                ' Its quantity was summed when the key first appeared.
                For D = 0 To cuust.Count - 1

                    If CheckBox7.Checked = False Then
                        If cuust(D) = newlist6(r) And cuudst(D) = newlist10(r) Then
                            ck2 = True
                        End If
                    Else
                        If cuust(D) = newlist6(r) And cuudst(D) = newlist10(r) And cuuclr(D) = newlist11(r) Then
                            ck2 = True
                        End If
                    End If


                Next
                If ck2 = False Then
                    For a = 0 To newlist6.Count - 1
                        s2 = newlist6(a)
                        s1 = newlist10(a)
                        temp1 = newlist6(r)
                        temp2 = newlist10(r)
                        kq1 = newlist3(a)
                        If CheckBox7.Checked = False Then
                            If newlist6(r) = newlist6(a) And newlist10(r) = newlist10(a) Then
                                reqtyl = reqtyl + newlist3(a)
                            End If
                        Else
                            If newlist6(r) = newlist6(a) And newlist10(r) = newlist10(a) And newlist11(r) = newlist11(a) Then
                                reqtyl = reqtyl + newlist3(a)
                            End If
                        End If
                    Next
                    cuust.Add(newlist6(r))
                    cuudst.Add(newlist10(r))
                    Try
                        cuuclr.Add(newlist11(r))
                    Catch ex As Exception

                    End Try
                    clist.Add(reqtyl)
                End If
            End If
            ck7 = False
            reqtyl = 0
            ck2 = False
        Next

        ' Without CheckBox7 the table has six columns and no colour. With it, a Color column
        ' shifts the quantities one column to the right.
        If CheckBox7.Checked = False Then
            CisSht.Cells(l + 3, 1) = "Item"
            CisSht.Cells(l + 3, 2) = "SubItem"
            CisSht.Cells(l + 3, 3) = "Req.Qty"
            CisSht.Cells(l + 3, 4) = "Iss.Qty"
            CisSht.Cells(l + 3, 5) = "Ret.Qty"
            CisSht.Cells(l + 3, 6) = "Bal.Qty"
            Dim p As Integer = 0
            ' l is advanced after the header so that the first material row lands one row below
            ' it.
            l = l + 1
            For P = 0 To cuust.Count - 1
                CisSht.Cells(l + 3, 1) = " " & cuust(p)
                CisSht.Cells(l + 3, 2) = " " & cuudst(p)
                CisSht.Cells(l + 3, 3) = Format(clist(p), "0.00")
                ' The total adds each required quantity after rounding it to two decimals. For
                ' example, 1.236 and 2.344 add as 1.24 + 2.34 = 3.58.
                coss1 = coss1 + Format(clist(p), "0.00")
                Try

                    Dim issuedQuery As String = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id"
                    ' The main connection can be used here, because the earlier issueorder readers
                    ' on it are already closed.
                    Dim cms4 As New MySqlCommand(issuedQuery, TORVAVIK.components.con)
                    cms4.Parameters.AddWithValue("@material", cuust(p))
                    cms4.Parameters.AddWithValue("@submaterial", cuudst(p))
                    cms4.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
                    cms4.Parameters.AddWithValue("@id", Me.cmbid.Text)
                    Dim gots4 As MySqlDataReader = cms4.ExecuteReader
                    While (gots4.Read())
                        Try

                            ' Quantities that are NULL or cannot be converted are skipped by the
                            ' inner Catch, so the sum covers only readable rows.
                            kqty3 = kqty3 + gots4.GetString(0)
                        Catch ex As Exception

                        End Try

                    End While
                    gots4.Close()
                    CisSht.Cells(l + 3, 4) = Format(kqty3, "0.000")

                Catch ex As Exception

                End Try
                Try
                    ' Returned quantities are matched on the challan column with the same slip
                    ' number used as slipno for issued material.
                    Dim returnedQuery As String = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan=@challan and id=@id"
                    Dim cms4 As New MySqlCommand(returnedQuery, TORVAVIK.components.con)
                    cms4.Parameters.AddWithValue("@material", cuust(p))
                    cms4.Parameters.AddWithValue("@submaterial", cuudst(p))
                    cms4.Parameters.AddWithValue("@challan", cmbchallan.Text)
                    cms4.Parameters.AddWithValue("@id", Me.cmbid.Text)
                    Dim gots5 As MySqlDataReader = cms4.ExecuteReader
                    While (gots5.Read())
                        Try

                            kqty4 = kqty4 + gots5.GetString(0)
                        Catch ex As Exception

                        End Try
                    End While
                    gots5.Close()
                    CisSht.Cells(l + 3, 5) = Format(kqty4, "0.000")
                    ' Balance is required minus issued plus returned. For example, 12.5 − 10 + 1
                    ' gives 3.500. The balance is written only if the returned query succeeds.
                    CisSht.Cells(l + 3, 6) = Format(clist(p) - kqty3 + kqty4, "0.000")
                Catch ex As Exception

                End Try
                ' The issued and returned sums are cleared so that each material row starts from
                ' zero.
                kqty3 = 0
                kqty4 = 0
                l = l + 1
            Next
        Else
            CisSht.Cells(l + 3, 1) = "Item"
            CisSht.Cells(l + 3, 2) = "SubItem"
            CisSht.Cells(l + 3, 3) = "Color"
            CisSht.Cells(l + 3, 4) = "Req.Qnty"
            CisSht.Cells(l + 3, 5) = "Iss.Qnty"
            CisSht.Cells(l + 3, 6) = "Ret.Qty"
            CisSht.Cells(l + 3, 7) = "Bal.Qty"
            Dim p As Integer = 0
            l = l + 1
            For P = 0 To cuust.Count - 1
                CisSht.Cells(l + 3, 1) = " " & cuust(p)
                CisSht.Cells(l + 3, 2) = " " & cuudst(p)
                CisSht.Cells(l + 3, 3) = " " & cuuclr(p)
                CisSht.Cells(l + 3, 4) = Format(clist(p), "0.00")
                ' coss1 was reset after the carpet totals and now sums the required quantities.
                coss1 = coss1 + Format(clist(p), "0.00")
                Try
                    ' In the colour layout, the remarks column of issuedmaterial and
                    ' creditmaterial is matched against the material's make_color.
                    Dim issuedQuery As String = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id and remarks=@remarks"
                    Dim cms4 As New MySqlCommand(issuedQuery, TORVAVIK.components.con)
                    cms4.Parameters.AddWithValue("@material", cuust(p))
                    cms4.Parameters.AddWithValue("@submaterial", cuudst(p))
                    cms4.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
                    cms4.Parameters.AddWithValue("@id", Me.cmbid.Text)
                    cms4.Parameters.AddWithValue("@remarks", cuuclr(p))
                    Dim gots4 As MySqlDataReader = cms4.ExecuteReader
                    While (gots4.Read())
                        Try

                            kqty3 = kqty3 + gots4.GetString(0)
                        Catch ex As Exception

                        End Try

                    End While
                    gots4.Close()
                    CisSht.Cells(l + 3, 5) = Format(kqty3, "0.000")
                Catch ex As Exception
                End Try
                Try
                    Dim returnedQuery As String = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan=@challan and id=@id and remarks=@remarks"
                    Dim cms4 As New MySqlCommand(returnedQuery, TORVAVIK.components.con)
                    cms4.Parameters.AddWithValue("@material", cuust(p))
                    cms4.Parameters.AddWithValue("@submaterial", cuudst(p))
                    cms4.Parameters.AddWithValue("@challan", cmbchallan.Text)
                    cms4.Parameters.AddWithValue("@id", Me.cmbid.Text)
                    cms4.Parameters.AddWithValue("@remarks", cuuclr(p))
                    Dim gots5 As MySqlDataReader = cms4.ExecuteReader
                    While (gots5.Read())
                        Try

                            kqty4 = kqty4 + gots5.GetString(0)
                        Catch ex As Exception

                        End Try
                    End While
                    gots5.Close()
                    CisSht.Cells(l + 3, 6) = Format(kqty4, "0.000")
                    CisSht.Cells(l + 3, 7) = Format(clist(p) - kqty3 + kqty4, "0.000")
                Catch ex As Exception

                End Try
                kqty3 = 0
                kqty4 = 0
                l = l + 1
            Next
        End If

        ' The required total sits under Req.Qty, one column further left in the layout without
        ' colours.
        CisSht.Cells(l + 3, If(CheckBox7.Checked, 3, 2)) = "Total"
        CisSht.Cells(l + 3, If(CheckBox7.Checked, 4, 3)) = coss1
        ' The fixed footer text starts one row below the material Total, with blank rows between
        ' the blocks.
        l = l + 4

        CisSht.Cells(l, 1) = "Important Warning :"
        l = l + 1
        CisSht.Cells(l, 1) = "-> Use of child labour is strictly prohibited."
        l = l + 1
        CisSht.Cells(l, 1) = "-> Loom owner must pay minimum wages to the work man."
        l = l + 1
        CisSht.Cells(l, 1) = "-> Carpet should be strictly as per the design & directions provided."
        l = l + 2
        CisSht.Cells(l, 1) = "Remarks : IF ORDER WILL BE DELAYED BY 10 DAYS, RS 20/SQ.Feet WILL BE DEDUCTED"
        l = l + 1
        CisSht.Cells(l, 1) = "Yarn will be issued within 3 days."
        l = l + 3
        CisSht.Cells(l, 1) = "Signature Of Supplier & Date"
        CisSht.Cells(l, 3) = "Signature of App. Authorety"
        ' The signature row spreads its three labels across columns 1, 3 and 7.
        CisSht.Cells(l, 7) = "For " & TORVAVIK.components.CompanyNam
        Catch ex As Exception
            ' All four shared connections are closed. con is then reopened, because the queries
            ' above use it without opening it, so callers expect it to be open.
            TORVAVIK.components.con1.Close()
            TORVAVIK.components.con2.Close()
            TORVAVIK.components.con3.Close()
            TORVAVIK.components.con.Close()
            TORVAVIK.components.con.Open()
            ' The workbook is closed without saving and Excel is quit before the COM references
            ' are released, so no hidden Excel process stays behind.
            CisWs.Close(False)
            CisNp.Quit()
            releaseObject(CisSht)
            releaseObject(CisWs)
            releaseObject(CisNp)
            ' The exception is rethrown so the caller sees the failure after cleanup.
            Throw
        End Try

        ' The filled sheet is shown to the user before the copy is saved.
        CisNp.Application.Visible = True

        Try

            ' The copy is saved under XL_Report with the current day, month, year, hour and minute
            ' in its name. Two saves within the same minute produce the same name.
            CisWs.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Issuorder_report-_" & Format(Date.Now, "d_M_yyyy H_m"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
            releaseObject(CisNp)
            releaseObject(CisWs)
            releaseObject(CisSht)
        Catch ex As Exception
            releaseObject(CisNp)
            releaseObject(CisWs)
            releaseObject(CisSht)

        End Try
    End Function

End Class
