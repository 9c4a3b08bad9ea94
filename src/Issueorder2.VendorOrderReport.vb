Partial Public Class Issueorder2
    Inherits Form

    ''' <summary>
    ''' Builds the vendor order sheet rows (Marr) and the material requirement rows (nrd) for the
    ''' chosen challan and vendor, binds them to the report form and shows it. Con must already be
    ''' open on entry, since the first reader runs on it without opening it.
    ''' </summary>
    Function printIssueOrderRDLC() As Boolean


        ' One entry is added for each sheetdetails row matched for each issueorder row of this
        ' slip and vendor, in reading order, and at the end the list becomes the report's main
        ' data source.
        Dim Marr As List(Of repVendorOrderSheet) = New List(Of repVendorOrderSheet)
        ' Filled only after the order loop, with one entry per material group from whichever
        ' material branch CheckBox7 selects; it feeds the report's second binding source.
        Dim nrd As List(Of repMaterialRequirement) = New List(Of repMaterialRequirement)
        ' Filled inside the order loop and read only by the grouping code after dr closes; qty
        ' receives the converted, rounded area text of each sheet row as a Decimal.
        Dim qtysht As List(Of String) = New List(Of String)
        Dim mmaterial As List(Of String) = New List(Of String)
        Dim smaterial As List(Of String) = New List(Of String)
        Dim qty As List(Of Decimal) = New List(Of Decimal)
        Dim unitsize As String = 0

        Dim nmaterial As repMaterialRequirement
        Dim warp1, weft1, pileheight1, grwght, netwght, airno As String
        Dim c As Integer


        Dim dor3 As String
        Dim cmd13 As MySql.Data.MySqlClient.MySqlCommand
        Dim dr13 As MySql.Data.MySqlClient.MySqlDataReader

        Dim da12, dor2, dd2, ldate, tdate As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader


        ' Reads the order and return dates of the challan; with several rows, the last one wins.
        da12 = "select dat,dd from issueorder where slipno=@slipno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(da12, con)
        cmd.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
        ' If the slip number matches no row, dor2 and dd2 are never assigned and both dates are
        ' left unset on every report line.
        dr = cmd.ExecuteReader
        While dr.Read
            dor2 = dr.GetString(0)
            dd2 = dr.GetString(1)
        End While
        ' These two dates are copied onto every vendor order sheet row built below.
        ldate = dor2
        tdate = dd2
        dr.Close()


        ' Columns are read by index below: 0, 7 and 9 all return osno, 1 is tno, 2 the quantity, 3
        ' (len) the unit code, 4 and 5 the start and end bale, 6 (paymode) the colour and size
        ' text, and 8 is mapshad.
        da12 = "select osno,tno,quantity,len,startbale,endbale,paymode,osno,mapshad,osno from issueorder where id=@id and slipno=@slipno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(da12, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        dr = cmd.ExecuteReader
        c = 13


        Dim mtrl As List(Of String) = New List(Of String)
        Dim sma As List(Of String) = New List(Of String)
        Dim QtyTotal As List(Of Decimal) = New List(Of Decimal)
        Dim QtyTotal1 As List(Of Decimal) = New List(Of Decimal)

        Dim i As Integer = 0
        ' Counts the sheet rows for which sheetdetails holds at least one row with the same
        ' quality, design and colour; each sheet row adds at most 1.
        Dim balproductiono As Integer = 0
        ' nosheet and totalarea both accumulate the final area of every sheet row, after any unit
        ' conversion.
        Dim nosheet As Double = 0
        Dim totalarea As Double = 0
        ' Numbers the report lines from 1 across all orders of the slip, not separately for each
        ' order.
        Dim serial As Integer = 1


        While dr.Read

            ' Reset for each order row and then set from the order's unit code inside the sheet
            ' loop; it stays empty for an order with no sheet rows.
            Dim material As String = ""
            Dim strno As String = ""
            ' The outer reader dr keeps Con busy for the whole loop, and Connector/NET allows only
            ' one open reader per connection. So every nested query runs on Con1, Con2 or Con3,
            ' and each reader is closed before the next command runs on the same connection.
            Con1.Open()
            Dim da1 As String
            Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
            Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
            Try
                da1 = "select warp,weft,pileheight,grweight,productionmmanager,airno from orderoptions2 where osno=@osno"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(da1, con1)
                ' The osno of the current order row keys both this lookup and the sheetdetails
                ' lookup below.
                cmd1.Parameters.AddWithValue("@osno", dr.GetValue(0))
                dr1 = cmd1.ExecuteReader
                ' Only the first matching row is used. These variables are declared outside the
                ' order loop, so when an osno has no row here, the previous order's values are
                ' printed again.
                While dr1.Read
                    weft1 = dr1.GetString(0)
                    warp1 = dr1.GetString(1)
                    pileheight1 = dr1.GetString(2)
                    grwght = dr1.GetString(3)
                    netwght = dr1.GetString(4)
                    airno = dr1.GetString(5)
                    Exit While
                End While
                ' dr1 is closed here so that cmd2 can run on Con1 next.
                dr1.Close()
                Con3.Close()
            Catch ex As Exception
                If dr1 IsNot Nothing Then dr1.Close()
                Con3.Close()
            End Try


            Dim da3 As String
            ' Each row returned here becomes one line of the vendor order sheet, so an order with
            ' no matching sheetdetails row adds nothing to the report.
            da3 = "select quality, design, color, siz,avgwt from sheetdetails where osno=@osno and tno=@tno"
            Dim cmd2 As MySql.Data.MySqlClient.MySqlCommand
            Dim dr2 As MySql.Data.MySqlClient.MySqlDataReader
            cmd2 = New MySql.Data.MySqlClient.MySqlCommand(da3, con1)
            cmd2.Parameters.AddWithValue("@osno", dr.GetString(0))
            cmd2.Parameters.AddWithValue("@tno", dr.GetString(1))
            ' dr2 stays open on Con1 for the whole inner loop, so the rate and material lookups
            ' below have to use Con2.
            dr2 = cmd2.ExecuteReader


            ' Any failure inside this loop ends it: Con1 is closed and the remaining sheet rows of
            ' this order are left out of the report.
            Try
                While dr2.Read


                    ' material holds the order row's unit code; "P" marks piece-rated orders.
                    material = dr.GetValue(3)


                    ' A fresh row object is made for each sheet row, so any field not set below
                    ' keeps the report class's default.
                    Dim ry As New repVendorOrderSheet
                    ry.SerialNo = serial
                    ' The company details are joined into one field with " ; " separators so that
                    ' they print on one line.
                    ry.CompanyName = CompanyNam & " ; " & compgst & " ; " & compmail & " ; " & compmob
                    ry.CompanyAddress = CompanyAddress1
                    ' IssueQuality joins the order's start bale and end bale columns with a dash,
                    ' while IssueDesign joins the sheet's design and colour.
                    ry.IssueQuality = dr.GetString(4) & " - " & dr.GetString(5)
                    ry.IssueDesign = dr2.GetString(1) & " - " & dr2.GetString(2)
                    ry.Color = dr.GetString(6)
                    ' The vendor fields come from the form's current id selection and labels, not
                    ' from the query.
                    ry.PersonName = cmbid.Text & " ; " & lbladrs.Text & " ; " & lblmob.Text


                    ry.ReturnDate = tdate
                    ry.OrderDate = ldate
                    ' PONO and FinishedUnFinished both get osno, because columns 0 and 7 select
                    ' the same field.
                    ry.PONO = dr.GetValue(0)
                    ry.FinishedUnFinished = dr.GetValue(7)
                    ry.Process = dr.GetValue(8)


                    ' Each of these three Try blocks prints a single space instead if the
                    ' assignment throws.
                    Try
                        ry.GrossWeight = grwght
                    Catch ex As Exception
                        ry.GrossWeight = " "
                    End Try


                    Try
                        ry.NetWeight = netwght
                    Catch ex As Exception
                        ry.NetWeight = " "
                    End Try


                    Try
                        ry.Remarks = airno
                    Catch ex As Exception
                        ry.Remarks = " "
                    End Try


                    ry.Weft = weft1
                    ry.Warp = warp1

                    ry.PileHeight = pileheight1
                    ' Text is converted to a number for this comparison, so a challan that is not
                    ' numeric throws here. Numbers under 500000 print as weaving job orders.
                    ' Higher numbers print as sub-contractor orders with osno appended to the slip
                    ' number.
                    If cmbchallan.Text < 500000 Then
                        ry.ReportType = "Weaving Order Sheet"
                        ry.SlipNo = "Job Order No.: " & Me.cmbchallan.Text
                    Else
                        ry.ReportType = "Order Sheet For Sub-Contractor"
                        ry.SlipNo = "Sub Job/Job Order No.: " & Me.cmbchallan.Text & " / " & dr.GetString(9)
                    End If


                    ' The increment comes after SerialNo was set, so the next sheet row gets the
                    ' next number.
                    serial = serial + 1
                    Try
                        ' Con2 is opened only for the rate lookup and closed right after it, then
                        ' opened again further down for the sheet and material lookups.
                        con2.Open()
                        ' Piece-rated orders (unit code P) also match the rate on size; area-rated
                        ' orders match on quality and design only.
                        If material = "P" Then
                            dor3 = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and siz=@size and  id=@id and slipno=@slipno"
                        Else
                            dor3 = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and  id=@id and slipno=@slipno"
                        End If
                        cmd13 = New MySql.Data.MySqlClient.MySqlCommand(dor3, con2)
                        cmd13.Parameters.AddWithValue("@qlty", dr2.GetString(0))
                        cmd13.Parameters.AddWithValue("@design", dr2.GetString(1))
                        If material = "P" Then
                            ' For piece-rated orders the size parameter is the order's column 6
                            ' text, not the sheet's size.
                            cmd13.Parameters.AddWithValue("@size", dr.GetString(6))
                        End If
                        cmd13.Parameters.AddWithValue("@id", Me.cmbid.Text)
                        cmd13.Parameters.AddWithValue("@slipno", Me.cmbchallan.Text)
                        dr13 = cmd13.ExecuteReader
                        ' With several distinct rates the last one read wins; with none, Rate
                        ' keeps its default.
                        While dr13.Read
                            ry.Rate = dr13.GetString(0)
                        End While


                        dr13.Close()
                        con2.Close()
                    Catch ex As Exception
                        ' A failed rate lookup is logged, and the row is still built with Rate at
                        ' its default.
                        WriteLog(ex.Message, "printIssueOrderRDLC", "Issue Order 02")
                        dr13.Close()
                        con2.Close()


                    End Try


                    'Calculate Sheet Area
                    cAREA = 0
                    If Me.chkstnd.Checked = True Then
                        If dr.GetValue(3) = "M" Then


                            ' calculateArea receives one of the unit names Meter, Feet, Yard, Inch
                            ' or Piece, and cAREA is read straight after the call.
                            calculateArea(dr2.GetString(3), "Meter")


                            unitsize = "Sq.Mtr"
                        ElseIf dr.GetValue(3) = "F" Then
                            calculateArea(dr2.GetString(3), "Feet")


                            unitsize = "Sq.Ft"
                        ElseIf dr.GetValue(3) = "Y" Then
                            calculateArea(dr2.GetString(3), "Yard")


                            unitsize = "Sq.Yrd"
                        ElseIf dr.GetValue(3) = "I" Then
                            calculateArea(dr2.GetString(3), "Inch")


                            unitsize = "Sq.Inch"
                        ElseIf dr.GetValue(3) = "P" Then
                            calculateArea(dr2.GetString(3), "Piece")


                            unitsize = "Piece"
                        End If
                    Else
                        If dr.GetValue(3) = "M" Then
                            ' This uses the same mapping as above, with the order's column 6 text
                            ' as the size.
                            calculateArea(dr.GetString(6), "Meter")


                            unitsize = "Sq.Mtr"
                        ElseIf dr.GetValue(3) = "F" Then
                            calculateArea(dr.GetString(6), "Feet")


                            unitsize = "Sq.Ft"
                        ElseIf dr.GetValue(3) = "Y" Then
                            calculateArea(dr.GetString(6), "Yard")


                            unitsize = "Sq.Yrd"
                        ElseIf dr.GetValue(3) = "I" Then
                            calculateArea(dr.GetString(6), "Inch")


                            unitsize = "Sq.Inch"
                        ElseIf dr.GetValue(3) = "P" Then
                            calculateArea(dr.GetString(6), "Piece")


                            unitsize = "Piece"
                        End If


                    End If


                    'Calculate Piece Area


                    Dim Are As String = 0
                    ' The area of one piece is rounded to two places before it is multiplied by
                    ' the order quantity, e.g. 2.40 sq ft × 5 pieces = 12.00.
                    cAREA = Format(cAREA, "0.00") * dr.GetString(2)


                    ' At this point Are holds the area before any unit conversion; it is replaced
                    ' by the converted value further down.
                    Are = Format(cAREA, "0.00")


                    ' The conversion goes through square yards: 1 sq yd = 9 sq ft = 1296 sq in ≈
                    ' 0.836 sq m. For example, 18 sq ft → 2 sq yd → 1.672 → 1.67 sq m. Pieces stay
                    ' unchanged.
                    If ChkalMtr.Checked = True Then
                        If unitsize = "Sq.Mtr" Then


                            ' The area is already metric, so only rounding applies.
                            cAREA = Format(cAREA, "0.00")


                            unitsize = "Sq.Mtr"
                        ElseIf unitsize = "Sq.Ft" Then
                            cAREA = Format((cAREA / 9) * 0.836, "0.00")


                            unitsize = "Sq.Mtr"


                        ElseIf unitsize = "Sq.Inch" Then


                            ' Example: 2592 sq in ÷ 1296 = 2 sq yd × 0.836 = 1.672, printed as
                            ' 1.67 sq m.
                            cAREA = Format((cAREA / 1296) * 0.836, "0.00")


                            unitsize = "Sq.Mtr"


                        ElseIf unitsize = "Sq.Yrd" Then
                            ' Example: 3 sq yd × 0.836 = 2.508, printed as 2.51 sq m.
                            cAREA = Format(cAREA * 0.836, "0.00")


                            unitsize = "Sq.Mtr"


                        ElseIf unitsize = "Piece" Then


                            cAREA = Format(cAREA, "0.00")


                            unitsize = "Piece"


                        End If
                    End If


                    ' This block runs after the metric block, so with both boxes checked the area
                    ' is first converted to sq m and then back to sq yd with 1.196, rounding at
                    ' each step. Example: 1.67 × 1.196 = 1.997 → 2.00. Piece areas match no branch
                    ' here and stay as they are.
                    If chkalYd.Checked = True Then
                        If unitsize = "Sq.Mtr" Then


                            cAREA = Format((cAREA * 1.196), "0.00")


                            unitsize = "Sq.Yrd"
                        ElseIf unitsize = "Sq.Ft" Then
                            ' Example: 27 sq ft ÷ 9 = 3.00 sq yd.
                            cAREA = Format(cAREA / 9, "0.00")


                            unitsize = "Sq.Yrd"


                        ElseIf unitsize = "Sq.Inch" Then


                            ' Example: 3888 sq in ÷ 1296 = 3.00 sq yd.
                            cAREA = Format(cAREA / 1296, "0.00")


                            unitsize = "Sq.Yrd"


                        ElseIf unitsize = "Sq.Yrd" Then
                            cAREA = Format(cAREA, "0.00")


                            unitsize = "Sq.Yrd"


                        ElseIf unitsize = "Pcs" Then


                            cAREA = Format(cAREA, "0.00")


                            unitsize = "Pcs"


                        End If
                    End If


                    cAREA = cAREA


                    ' Are now takes the final area after both conversion blocks, so IssueArea,
                    ' totalarea and the grouping list all use the converted figure.
                    Are = cAREA
                    ry.IssueArea = Are
                    ' Unit and SizeUnit both print the final area label, while IssueSize keeps the
                    ' sheet's raw size text.
                    ry.Unit = unitsize
                    ry.IssueSize = dr2.GetString(3)
                    ry.SizeUnit = unitsize
                    ' The order quantity is printed as stored; it is the multiplier already
                    ' applied to the one-piece area above.
                    ry.IssueQuantity = dr.GetString(2)


                    ' Are is text and is converted to a number for this sum.
                    totalarea = totalarea + Are


                    nosheet = nosheet + cAREA


                    ' Con2 stays open across the sheetdetails check and the material setting read,
                    ' and is closed only after the row has been added.
                    Con2.Open()
                    Dim da4 As String
                    ' This check covers every sheetdetails row with the same quality, design and
                    ' colour, whatever its osno or tno.
                    da4 = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                    Dim cmd3 As MySql.Data.MySqlClient.MySqlCommand
                    Dim dr3 As MySql.Data.MySqlClient.MySqlDataReader
                    cmd3 = New MySql.Data.MySqlClient.MySqlCommand(da4, con2)
                    cmd3.Parameters.AddWithValue("@quality", dr2.GetString(0))
                    cmd3.Parameters.AddWithValue("@design", dr2.GetString(1))
                    cmd3.Parameters.AddWithValue("@color", dr2.GetString(2))
                    dr3 = cmd3.ExecuteReader


                    ' Exit While stops after the first row, so the count rises by at most one for
                    ' each sheet row.
                    While dr3.Read
                        balproductiono = balproductiono + 1
                        Exit While
                    End While


                    dr3.Close()


                    Dim hasMaterial As Boolean = False
                    ' Both lists are cleared for each sheet row so that they hold only this row's
                    ' materials; they are cleared again before the material requirement section
                    ' reuses them.
                    mtrl.Clear()
                    sma.Clear()
                    ry.Wastage = 0


                    Dim da5 As String
                    ' chkcolr decides whether colour narrows the setting lookup, here and in every
                    ' material query below.
                    If chkcolr.Checked = True Then
                        da5 = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design and color=@color"
                    Else
                        da5 = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design"
                    End If
                    Dim cmd4 As MySql.Data.MySqlClient.MySqlCommand
                    Dim dr4 As MySql.Data.MySqlClient.MySqlDataReader
                    cmd4 = New MySql.Data.MySqlClient.MySqlCommand(da5, con2)
                    cmd4.Parameters.AddWithValue("@quality", dr2.GetString(0))
                    cmd4.Parameters.AddWithValue("@design", dr2.GetString(1))
                    If chkcolr.Checked = True Then
                        cmd4.Parameters.AddWithValue("@color", dr2.GetString(2))
                    End If
                    dr4 = cmd4.ExecuteReader


                    While dr4.Read
                        hasMaterial = True


                        mtrl.Add(dr4.GetString(1))


                        sma.Add(dr4.GetString(2))


                        ' Wastage takes the last matching setting row and stays 0 when none
                        ' exists.
                        ry.Wastage = dr4.GetValue(3)


                    End While


                    dr4.Close()
                    ' The row is added whether or not any material setting was found.
                    Marr.Add(ry)
                    ' Con2 must be closed here because the next sheet row opens it again at the
                    ' rate lookup, and Open throws on a connection that is already open.
                    con2.Close()


                    c = c + 1


                    ' These four lists are parallel. Index i holds the quality, design, colour and
                    ' area of the same sheet row, so the four must always be appended together.
                    qtysht.Add(dr2.GetString(0))


                    mmaterial.Add(dr2.GetString(1))


                    smaterial.Add(dr2.GetString(2))


                    qty.Add(Are)

                End While
                dr2.Close()
                ' Con1 must be closed before the next order row, because the loop opens it again
                ' at the top.
                Con1.Close()
            Catch ex As Exception
                WriteLog(ex.Message, "printIssueOrderRDLC", "Issue Order 02")
                Con1.Close()
            End Try


        End While


        ' dr holds Con until this point and is closed only after every order row has been
        ' processed.
        dr.Close()


        ' When unchecked, the per-unit requirement comes from materialsetting2 and is converted
        ' between metric and yard units according to lentype, and wastage is a per-unit amount
        ' times area. When checked, quantities are used as stored and the rate is the purchase
        ' rate from materials.
        If CheckBox7.Checked = False Then


            '''''''' .................material calculated............................


            Dim k, y As Integer
            Dim gname As List(Of String) = New List(Of String)
            Dim designs As List(Of String) = New List(Of String)
            Dim qualities As List(Of String) = New List(Of String)
            Dim colors As List(Of String) = New List(Of String)
            Dim QtyTotal2 As List(Of Decimal) = New List(Of Decimal)
            Dim MQt As List(Of Decimal) = New List(Of Decimal)
            Dim sum As Decimal = 0
            Dim found As Boolean = False


            ' Groups the sheet rows by design, colour and quality in first-seen order;
            ' QtyTotal2(i) is the summed area of group i. Example: rows A/red 12, B/blue 5, A/red
            ' 8 give the groups A/red 20 and B/blue 5.
            For k = 0 To mmaterial.Count - 1
                ' The first row always starts the first group, so no search is needed; at this
                ' point designs(k) is designs(0).
                If k = 0 Then
                    designs.Add(mmaterial(k))
                    qualities.Add(qtysht(k))
                    colors.Add(smaterial(k))


                    For y = 0 To qty.Count - 1
                        ' The sum includes row k itself and every later row with the same design,
                        ' colour and quality.
                        If designs(k) = mmaterial(y) And colors(k) = smaterial(y) And qualities(k) = qtysht(y) Then
                            sum = sum + qty(y)
                        End If
                    Next


                    QtyTotal2.Add(sum)
                Else
                    ' found is set when the current row's design, colour and quality already form
                    ' a group; that row was already summed when the group was created.
                    For y = 0 To designs.Count - 1
                        If designs(y) = mmaterial(k) And colors(y) = smaterial(k) And qualities(y) = qtysht(k) Then
                            found = True
                        End If
                    Next
                    ' A new group sums all matching rows, including the ones after k, so each
                    ' group total is complete when it is added.
                    If found = False Then
                        For y = 0 To qty.Count - 1
                            If mmaterial(k) = mmaterial(y) And smaterial(k) = smaterial(y) And qtysht(k) = qtysht(y) Then
                                sum = sum + qty(y)
                            End If
                        Next


                        designs.Add(mmaterial(k))
                        qualities.Add(qtysht(k))
                        colors.Add(smaterial(k))
                        QtyTotal2.Add(sum)
                    End If
                End If


                ' found and sum are reset here so that the next row starts its search fresh.
                found = False
                sum = 0
            Next


            Dim mcolor As List(Of String) = New List(Of String)
            Dim m1 As Boolean = False
            Dim mtrl2 As List(Of String) = New List(Of String)
            Dim smtrl2 As List(Of String) = New List(Of String)
            Dim mquality As List(Of String) = New List(Of String)
            Dim mdesign As List(Of String) = New List(Of String)
            Dim itm_color As List(Of String) = New List(Of String)
            Dim QtyTotal21 As List(Of Decimal) = New List(Of Decimal)


            ' Clearing drops the per-sheet-row values left over from the order loop; from here on
            ' these lists hold material rows of the setting table.
            QtyTotal1.Clear()
            mtrl.Clear()
            sma.Clear()
            QtyTotal.Clear()


            ' With an empty challan these two stay empty.
            Dim gname1 As String = If(qualities.Count > 0, qualities(0), "")
            Dim sname21p As String = If(designs.Count > 0, designs(0) + "_" + colors(0), "")


            Dim IsColor As Boolean = False
            Dim QualityNm As List(Of String) = New List(Of String)
            Dim DesignNm As List(Of String) = New List(Of String)
            Dim Realcolor As List(Of String) = New List(Of String)


            For y = 0 To designs.Count - 1


                ' Con3 is opened and closed once for each group, around a single reader.
                Con3.Open()
                Dim Qty11 As Decimal = 0
                Dim stock10 As Decimal = 0
                Dim unitm As String = ""


                IsColor = False
                Dim da5x As String
                ' Here chkcolr decides whether colour filters the query.
                If chkcolr.Checked = True Then


                    da5x = "select  quantity,material,submaterial,color,lentype from materialsetting2 where quality=@quality and design=@design and color=@color "


                Else


                    da5x = "select  quantity,material,submaterial,color,lentype from materialsetting2 where quality=@quality and design=@design "


                End If
                Dim cmd5x As MySql.Data.MySqlClient.MySqlCommand
                Dim dr5x As MySql.Data.MySqlClient.MySqlDataReader
                cmd5x = New MySql.Data.MySqlClient.MySqlCommand(da5x, Con3)
                cmd5x.Parameters.AddWithValue("@quality", qualities(y))
                cmd5x.Parameters.AddWithValue("@design", designs(y))
                cmd5x.Parameters.AddWithValue("@color", colors(y))
                dr5x = cmd5x.ExecuteReader
                While dr5x.Read


                    IsColor = True
                    ' The stored per-unit quantity is read as text and converted to Decimal.
                    stock10 = dr5x.GetString(0)


                    mtrl.Add(dr5x.GetString(1))


                    sma.Add(dr5x.GetString(2))


                    ' mcolor holds the color column of the setting row, which the next grouping
                    ' uses together with material and submaterial.
                    mcolor.Add(dr5x.GetString(3))
                    unitm = dr5x.GetString(4)


                    ' unitsize still holds the unit of the last sheet row processed, so that one
                    ' unit governs all groups. A per-sq-yd setting is scaled to sq m with 1.197,
                    ' and a metric setting is scaled to sq yd with 0.836, e.g. 0.400 per sq yd →
                    ' 0.479 per sq m.
                    If unitsize = "Sq.Mtr" Or unitsize = "Mtr" Then
                        If unitm = "Sq.Mtr" Or unitm = "Mtr" Then
                            stock10 = stock10
                        Else
                            stock10 = Format(stock10 * 1.197, "0.000")
                        End If


                    Else
                        If unitm = "Sq.Mtr" Or unitm = "Mtr" Then
                            ' Example: 0.500 per sq m × 0.836 = 0.418 per sq yd.
                            stock10 = Format(stock10 * 0.836, "0.000")
                        Else
                            stock10 = stock10


                        End If
                    End If


                    ' The requirement of this material for the group is the per-unit quantity ×
                    ' the group area. mtrl, sma, mcolor, QtyTotal, QtyTotal1, QualityNm, DesignNm
                    ' and Realcolor grow together and share an index.
                    QtyTotal.Add(stock10 * QtyTotal2(y))


                    QualityNm.Add(qualities(y))


                    DesignNm.Add(designs(y))


                    Realcolor.Add(colors(y))
                    ' QtyTotal1 repeats the group area once for each material row, so that it can
                    ' later be summed into MQt for each material group.
                    QtyTotal1.Add(QtyTotal2(y))


                End While


                dr5x.Close()
                Con3.Close()


            Next


            ' The group areas are no longer needed here because QtyTotal1 holds them; QtyTotal2 is
            ' reused for the requirement totals of each material group.
            QtyTotal2.Clear()


            Dim q1 As Decimal = 0


            Dim itm_cl As New List(Of String)
            ' A second grouping, by material, submaterial and colour: QtyTotal2 gets the summed
            ' requirement and MQt gets the summed area. Quality and design are taken from the
            ' first member only, and the later lookups use them.
            For k = 0 To mtrl.Count - 1


                Dim sum22 As Decimal = 0
                Dim sum221 As Decimal = 0


                found = False
                If k = 0 Then


                    ' The first material row always starts the first group.
                    mtrl2.Add(mtrl(k))
                    smtrl2.Add(sma(k))
                    itm_cl.Add(mcolor(k))
                    mquality.Add(QualityNm(k))
                    mdesign.Add(DesignNm(k))
                    ' Realcolor grows together with mtrl, so this check holds whenever mtrl has a
                    ' row at index k.
                    If Realcolor.Count > 0 Then
                        itm_color.Add(Realcolor(k))
                    End If


                    For y = 0 To mtrl.Count - 1


                        Dim sht1 As String = mtrl(y)


                        Dim sht2 As String = sma(y)


                        Dim sht11 As String = mtrl(k)


                        Dim sht22 As String = sma(k)

                        q1 = QtyTotal(y)


                        ' Matching ignores quality and design, so the same material, submaterial
                        ' and colour from different designs merge into one group; for example,
                        ' requirements of 4.000 and 2.500 give 6.500.
                        If mtrl(k) = mtrl(y) And sma(k) = sma(y) And mcolor(k) = mcolor(y) Then


                            sum22 = sum22 + QtyTotal(y)


                            sum221 = sum221 + QtyTotal1(y)


                        End If
                    Next


                    ' QtyTotal2 and MQt share their index with mtrl2, smtrl2, itm_cl, mquality and
                    ' mdesign.
                    QtyTotal2.Add(sum22)


                    MQt.Add(sum221)


                    sum22 = 0
                    sum221 = 0


                Else
                    sum22 = 0
                    sum221 = 0


                    For y = 0 To mtrl2.Count - 1


                        ' A row whose material, submaterial and colour already form a group adds
                        ' nothing, since that group's sums already include it.
                        If mtrl2(y) = mtrl(k) And smtrl2(y) = sma(k) And itm_cl(y) = mcolor(k) Then
                            found = True
                        End If
                    Next
                    If found = False Then


                        For y = 0 To mtrl.Count - 1


                            Dim sht1 As String = mtrl(y)


                            Dim sht2 As String = sma(y)


                            Dim sht11 As String = mtrl(k)


                            Dim sht22 As String = sma(k)


                            q1 = QtyTotal(y)


                            If mtrl(k) = mtrl(y) And sma(k) = sma(y) And mcolor(k) = mcolor(y) Then


                                sum22 = sum22 + QtyTotal(y)


                                sum221 = sum221 + QtyTotal1(y)


                            End If
                        Next


                        mtrl2.Add(mtrl(k))
                        smtrl2.Add(sma(k))
                        itm_cl.Add(mcolor(k))
                        mquality.Add(QualityNm(k))
                        mdesign.Add(DesignNm(k))
                        If Realcolor.Count > 0 Then
                            itm_color.Add(Realcolor(k))
                        End If


                        QtyTotal2.Add(sum22)


                        MQt.Add(sum221)


                    End If
                End If


                m1 = False
                sum22 = 0
                sum221 = 0
                found = False
            Next


            ' Each material group yields one material requirement line, in the order in which the
            ' groups were found.
            For q2 As Integer = 0 To mtrl2.Count - 1


                nmaterial = New repMaterialRequirement
                nmaterial.Material = mtrl2(q2)


                nmaterial.SubMaterial = smtrl2(q2)


                Dim mrqty As Decimal = 0
                Dim mrqty1 As Decimal = 0


                Dim unit1 As String = ""
                Dim mrate1 As Decimal = 0


                Dim da132 As String
                Dim cmd132 As MySql.Data.MySqlClient.MySqlCommand
                Dim dr132 As MySql.Data.MySqlClient.MySqlDataReader
                Try


                    ' Con2 is closed on both the normal path and the failure path before the next
                    ' group opens it again.
                    Con2.Open()
                    If chkcolr.Checked = True Then
                        da132 = "select quantity,wastage,lentype from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design and color=@color "
                    Else
                        da132 = "select quantity,wastage,lentype from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design"


                    End If
                    cmd132 = New MySql.Data.MySqlClient.MySqlCommand(da132, Con2)
                    cmd132.Parameters.AddWithValue("@material", mtrl2(q2))
                    cmd132.Parameters.AddWithValue("@submaterial", smtrl2(q2))
                    cmd132.Parameters.AddWithValue("@quality", mquality(q2))
                    cmd132.Parameters.AddWithValue("@design", mdesign(q2))
                    If chkcolr.Checked = True Then
                        cmd132.Parameters.AddWithValue("@color", itm_color(q2))
                    End If
                    dr132 = cmd132.ExecuteReader
                    ' The last matching row wins. Column 0 is the quantity per unit and column 1
                    ' is the wastage per unit; both are converted with the same factor below.
                    While dr132.Read
                        mrqty = dr132.GetValue(0)
                        mrate1 = dr132.GetValue(1)
                        unit1 = dr132.GetValue(2)
                    End While


                    mrqty = Format(mrqty, "0.000")
                    mrqty1 = Format(mrqty1, "0.000")


                    If unitsize = "Sq.Mtr" Or unitsize = "Mtr" Then
                        If unit1 = "Sq.Mtr" Or unit1 = "Mtr" Then
                            mrqty = mrqty
                            mrqty1 = mrate1
                        Else
                            ' Example: wastage 0.050 per sq yd × 1.197 = 0.05985, shown as 0.060
                            ' per sq m.
                            mrqty = Format(mrqty * 1.197, "0.000")
                            mrqty1 = Format(mrate1 * 1.197, "0.000")
                        End If
                    Else
                        If unit1 = "Sq.Mtr" Or unit1 = "Mtr" Then
                            ' Example: quantity 1.000 per sq m × 0.836 = 0.836 per sq yd.
                            mrqty = Format(mrqty * 0.836, "0.000")
                            mrqty1 = Format(mrate1 * 0.836, "0.000")
                        Else
                            mrqty = mrqty
                            mrqty1 = mrate1


                        End If
                    End If
                    ' Printed as "quantity + wastage" per unit, e.g. "0.479 + 0.060".
                    nmaterial.MaterialRate = mrqty & " + " & mrqty1
                    dr132.Close()
                    Con2.Close()
                Catch ex As Exception
                    ' If the lookup fails before the conversion, mrqty1 and therefore the wastage
                    ' below stay 0 for this group, and the line is still added.
                    dr132.Close()
                    Con2.Close()


                End Try
                ' The requirement is the group's summed per-material requirement from the grouping
                ' above.
                nmaterial.RequirementQuantity += QtyTotal2(q2)


                Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand
                ' wst1 is the summed area of the group's member rows, taken from MQt.
                Dim wst1 As Decimal = MQt(q2)


                Dim fts2 As Decimal = mrqty1
                nmaterial.ItemColor = itm_cl(q2)
                ' Ply is the 1-based position of the group in this list.
                nmaterial.Ply = q2 + 1
                Con2.Close()
                ' Wastage = converted wastage per unit × group area from MQt, e.g. 0.060 × 20 =
                ' 1.200. The balance adds this to the requirement.
                Dim wast As Decimal = fts2 * wst1
                wast = Format(wast, "0.000")
                nmaterial.Wastage = wast


                ' Example: requirement 6.500 + wastage 1.200 = 7.700.
                nmaterial.BalanceQuantity += QtyTotal2(q2) + wast
                c = c + 1


                ' The line is added even when its setting lookup failed.
                nrd.Add(nmaterial)
            Next
        Else


            '''''''' .................material calculated............................


            Dim k, y As Integer
            Dim gname As List(Of String) = New List(Of String)
            Dim designs As List(Of String) = New List(Of String)
            Dim qualities As List(Of String) = New List(Of String)
            Dim colors As List(Of String) = New List(Of String)
            Dim QtyTotal2 As List(Of Decimal) = New List(Of Decimal)
            Dim sum As Decimal = 0
            Dim found As Boolean = False
            Dim sum1 As Decimal = 0


            ' This uses the same grouping by design, colour and quality as the unchecked branch,
            ' over the same four lists.
            For k = 0 To mmaterial.Count - 1
                If k = 0 Then
                    designs.Add(mmaterial(k))
                    qualities.Add(qtysht(k))
                    colors.Add(smaterial(k))


                    For y = 0 To qty.Count - 1
                        If designs(k) = mmaterial(y) And colors(k) = smaterial(y) And qualities(k) = qtysht(y) Then
                            sum = sum + qty(y)
                        End If
                    Next


                    QtyTotal2.Add(sum)
                Else
                    For y = 0 To designs.Count - 1
                        If designs(y) = mmaterial(k) And colors(y) = smaterial(k) And qualities(y) = qtysht(k) Then
                            found = True
                        End If
                    Next
                    If found = False Then
                        For y = 0 To qty.Count - 1
                            If mmaterial(k) = mmaterial(y) And smaterial(k) = smaterial(y) And qtysht(k) = qtysht(y) Then
                                sum = sum + qty(y)
                            End If
                        Next


                        designs.Add(mmaterial(k))
                        qualities.Add(qtysht(k))
                        colors.Add(smaterial(k))
                        QtyTotal2.Add(sum)
                    End If
                End If


                found = False
                sum = 0
            Next


            Dim mcolor As List(Of String) = New List(Of String)
            Dim m1 As Boolean = False
            Dim mtrl2 As List(Of String) = New List(Of String)
            Dim smtrl2 As List(Of String) = New List(Of String)
            Dim mquality As List(Of String) = New List(Of String)
            Dim mdesign As List(Of String) = New List(Of String)
            Dim itm_color As List(Of String) = New List(Of String)
            Dim QtyTotal21 As List(Of Decimal) = New List(Of Decimal)


            mtrl.Clear()
            sma.Clear()
            QtyTotal.Clear()


            Dim Qualitynm_not, Designnm_not As String
            ' Wrapped so that an empty challan does not throw at this point.
            Try
                Qualitynm_not = qualities(0)


                Designnm_not = designs(0) + "_" + colors(0)
            Catch ex As Exception


            End Try


            Dim IsColor As Boolean = False
            Dim QualityNm As List(Of String) = New List(Of String)
            Dim DesignNm As List(Of String) = New List(Of String)
            Dim Realcolor As List(Of String) = New List(Of String)


            For y = 0 To designs.Count - 1


                ' As in the other branch, Con3 is opened and closed around one reader for each
                ' group.
                Con3.Open()


                Dim QtyTotal11 As Decimal = 0
                IsColor = False
                Dim da5ynot As String
                ' Here chkcolr decides whether colour filters the query, and the item colour comes
                ' from make_color.
                If chkcolr.Checked = True Then
                    da5ynot = "select  quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color"
                Else
                    da5ynot = "select  quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design"


                End If


                Dim cmd412not As MySql.Data.MySqlClient.MySqlCommand
                Dim dr412not As MySql.Data.MySqlClient.MySqlDataReader
                cmd412not = New MySql.Data.MySqlClient.MySqlCommand(da5ynot, Con3)
                cmd412not.Parameters.AddWithValue("@quality", qualities(y))
                cmd412not.Parameters.AddWithValue("@design", designs(y))
                If chkcolr.Checked = True Then
                    cmd412not.Parameters.AddWithValue("@color", colors(y))
                End If
                dr412not = cmd412not.ExecuteReader
                While dr412not.Read


                    IsColor = True


                    ' No area is kept for each material row here, so only requirement totals are
                    ' grouped later.
                    mtrl.Add(dr412not.GetString(1))
                    sma.Add(dr412not.GetString(2))
                    ' The item colour here is make_color, which feeds itm_cl and the grouping key.
                    mcolor.Add(dr412not.GetString(3))


                    ' The quantity is used as stored, with no unit conversion.
                    QtyTotal.Add(dr412not.GetString(0) * QtyTotal2(y))


                    QualityNm.Add(qualities(y))
                    DesignNm.Add(designs(y))


                    Realcolor.Add(colors(y))
                End While


                dr412not.Close()


                Con3.Close()
            Next


            QtyTotal2.Clear()


            Dim q1 As Decimal = 0


            Dim itm_cl As New List(Of String)
            ' This is the same grouping by material, submaterial and item colour as in the other
            ' branch, but only requirement totals are summed.
            For k = 0 To mtrl.Count - 1


                Dim sum22 As Decimal = 0


                found = False
                If k = 0 Then


                    mtrl2.Add(mtrl(k))
                    smtrl2.Add(sma(k))
                    itm_cl.Add(mcolor(k))
                    mquality.Add(QualityNm(k))
                    mdesign.Add(DesignNm(k))
                    If Realcolor.Count > 0 Then
                        itm_color.Add(Realcolor(k))
                    End If


                    For y = 0 To mtrl.Count - 1


                        Dim sht1 As String = mtrl(y)


                        Dim sht2 As String = sma(y)


                        Dim sht11 As String = mtrl(k)


                        Dim sht22 As String = sma(k)


                        q1 = QtyTotal(y)


                        ' Example: two rows of the same material, submaterial and colour with
                        ' 3.000 and 1.500 form one group of 4.500.
                        If mtrl(k) = mtrl(y) And sma(k) = sma(y) And mcolor(k) = mcolor(y) Then


                            sum22 = sum22 + QtyTotal(y)


                        End If
                    Next


                    QtyTotal2.Add(sum22)


                    sum22 = 0


                Else
                    sum22 = 0


                    For y = 0 To mtrl2.Count - 1


                        If mtrl2(y) = mtrl(k) And smtrl2(y) = sma(k) And itm_cl(y) = mcolor(k) Then
                            found = True
                        End If
                    Next
                    If found = False Then


                        For y = 0 To mtrl.Count - 1


                            Dim sht1 As String = mtrl(y)


                            Dim sht2 As String = sma(y)


                            Dim sht11 As String = mtrl(k)


                            Dim sht22 As String = sma(k)


                            q1 = QtyTotal(y)


                            If mtrl(k) = mtrl(y) And sma(k) = sma(y) And mcolor(k) = mcolor(y) Then


                                sum22 = sum22 + QtyTotal(y)


                            End If
                        Next


                        mtrl2.Add(mtrl(k))
                        smtrl2.Add(sma(k))
                        itm_cl.Add(mcolor(k))
                        mquality.Add(QualityNm(k))
                        mdesign.Add(DesignNm(k))
                        If Realcolor.Count > 0 Then
                            itm_color.Add(Realcolor(k))
                        End If


                        QtyTotal2.Add(sum22)


                    End If
                End If


                m1 = False
                sum22 = 0
                found = False
            Next


            ' Each material group gives one requirement line, in the order in which the groups
            ' were found.
            For q2 As Integer = 0 To mtrl2.Count - 1


                nmaterial = New repMaterialRequirement
                nmaterial.Material = mtrl2(q2)


                nmaterial.SubMaterial = smtrl2(q2)


                Dim rate As Decimal = 0


                Dim darate As String
                Dim cmdrate As MySql.Data.MySqlClient.MySqlCommand
                Dim drrate As MySql.Data.MySqlClient.MySqlDataReader
                Try


                    ' Con2 is opened only for the rate lookup and closed before the wastage lookup
                    ' opens it again.
                    Con2.Open()
                    darate = "select distinct(purrate) from materials where material=@material and  submaterial=@submaterial"


                    cmdrate = New MySql.Data.MySqlClient.MySqlCommand(darate, Con2)
                    cmdrate.Parameters.AddWithValue("@material", mtrl2(q2))
                    cmdrate.Parameters.AddWithValue("@submaterial", smtrl2(q2))
                    drrate = cmdrate.ExecuteReader
                    While drrate.Read
                        rate = drrate.GetString(0)
                        ' The printed rate is the purchase rate plus 40. With several distinct
                        ' rates the last one wins; with none, MaterialRate keeps its default.
                        nmaterial.MaterialRate = rate + 40
                    End While


                    drrate.Close()
                    Con2.Close()
                Catch ex As Exception
                    drrate.Close()
                    Con2.Close()


                End Try
                ' This is a plain assignment, so the value is the group's summed requirement.
                nmaterial.RequirementQuantity = QtyTotal2(q2)


                Dim cmd131 As New MySql.Data.MySqlClient.MySqlCommand
                Dim dr131 As MySql.Data.MySqlClient.MySqlDataReader


                Try


                    Dim rqty As Decimal = QtyTotal2(q2)
                    Dim ply1 As Decimal = 0
                    Dim rqty1 As Decimal = 0
                    Dim rqty12 As Decimal = 0
                    ' Con2 is opened again for the wastage setting and closed before the purchase
                    ' rate query reopens it.
                    Con2.Open()


                    Dim Wastage121 As Decimal = 0


                    Dim da131 As String


                    ' Both RadioButton1 branches build the same queries, so the radio button does
                    ' not change the result.
                    If RadioButton1.Checked = True Then


                        If chkcolr.Checked = True Then
                            da131 = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design and color=@color"
                        Else
                            da131 = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design"


                        End If
                    Else


                        If chkcolr.Checked = True Then
                            da131 = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design and color=@color"


                        Else
                            da131 = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design"
                        End If
                    End If


                    cmd131 = New MySql.Data.MySqlClient.MySqlCommand(da131, Con2)
                    cmd131.Parameters.AddWithValue("@material", mtrl2(q2))
                    cmd131.Parameters.AddWithValue("@submaterial", smtrl2(q2))
                    ' The quality and design of the group's first member select the wastage
                    ' setting.
                    cmd131.Parameters.AddWithValue("@quality", mquality(q2))
                    cmd131.Parameters.AddWithValue("@design", mdesign(q2))
                    If chkcolr.Checked = True Then
                        ' The colour filter here uses the group's sheet colour from itm_color.
                        cmd131.Parameters.AddWithValue("@color", itm_color(q2))
                    End If


                    dr131 = cmd131.ExecuteReader


                    While dr131.Read()


                        Try
                            ' A value that cannot be read as a number is skipped, and Wastage121
                            ' keeps its previous value or 0.
                            Wastage121 = dr131.GetString(0)
                        Catch ex As Exception


                        End Try


                    End While


                    dr131.Close()


                    nmaterial.ItemColor = itm_cl(q2)
                    nmaterial.Ply = q2 + 1


                    Con2.Close()


                    ply1 = Wastage121
                    ' In this branch, wastage = wastage setting × required quantity rather than
                    ' area, e.g. 0.05 × 10.000 = 0.50. The balance adds this to the requirement.
                    rqty1 = ply1 * rqty


                    rqty1 = Format(rqty1, "0.00")
                    nmaterial.Wastage = rqty1


                    ' Example: 10.000 + 0.50 = 10.50.
                    nmaterial.BalanceQuantity = QtyTotal2(q2) + rqty1


                    Dim RATE1 As Decimal


                    Try
                        ' This purchase rate query opens Con2 again after the wastage read closed
                        ' it.
                        Con2.Open()
                        da131 = "select distinct(purrate) from materials where material=@material and submaterial=@submaterial"


                        cmd131 = New MySql.Data.MySqlClient.MySqlCommand(da131, Con2)
                        cmd131.Parameters.AddWithValue("@material", mtrl2(q2))
                        cmd131.Parameters.AddWithValue("@submaterial", smtrl2(q2))
                        dr131 = cmd131.ExecuteReader
                        While dr131.Read


                            RATE1 = dr131.GetString(0)


                        End While


                        dr131.Close()
                        Con2.Close()


                    Catch ex As Exception


                        dr131.Close()
                        Con2.Close()


                    End Try


                Catch ex As Exception


                    ' After a failure here the line is still added, with whatever fields had been
                    ' set before it.
                    dr131.Close()
                    Con2.Close()


                End Try


                c = c + 1


                nrd.Add(nmaterial)
            Next


        End If


        ' The report reads these two lists through its binding sources, so both are set before the
        ' viewer is refreshed.
        frmVendorOrdersheetIssueOrder2.repVendorOrderSheetBindingSource.DataSource = Marr


        ' nrd is empty when no setting rows matched any group.
        frmVendorOrdersheetIssueOrder2.repMaterialRequirementBindingSource.DataSource = nrd


        ' RefreshReport makes the viewer render again from the new data sources.
        frmVendorOrdersheetIssueOrder2.ReportViewer1.RefreshReport()


        ' Brings an already open preview window to the front instead of showing it again.
        If frmVendorOrdersheetIssueOrder2.Visible = True Then
            frmVendorOrdersheetIssueOrder2.Focus()
        Else


            frmVendorOrdersheetIssueOrder2.Show()
        End If


        ' Closing and reopening Con releases any reader still on it and leaves the shared
        ' connection open for later use by the form.
        Con.Close()


        ' Con is reopened so that it is open again for later callers, as the first query of this
        ' method requires.
        Con.Open()


    End Function


End Class
