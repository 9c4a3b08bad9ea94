' Builds the data for the vendor order sheet report of one issue slip and shows it in
' frmVendorOrdersheetIssueOrder2. The slip's issue rows are read from issueorder on con. For each
' one, the matching orderoptions and sheetdetails rows are read on con1, and weaving rate, area
' and per-row wastage are fetched on con2, giving one repVendorOrderSheet per sheet row. The
' quality, design, colour and area of those rows are then grouped, expanded into materials through
' materialsetting2 and grouped again into repMaterialRequirement rows; CheckBox7 picks one of two
' variants of that expansion. Both lists become the report's binding-source data.
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder2
    Inherits Form

    ''' <summary>
    ''' Takes the slip number from cmbchallan and the vendor id from cmbid. con must already be open
    ''' on entry, because readers are executed on it without opening it. con1, con2 and con3 must be
    ''' closed, because each is opened inside the loops and opening an already open MySqlConnection
    ''' throws. The method ends by closing and reopening con, so it leaves con open.
    ''' </summary>
    Public Function printIssueOrderRDLC2() As Boolean
        ' Unit is declared outside the row loop, so a sheet row whose unit code matches none of
        ' the branches below reports the previous row's unit label, or the string "0" for the
        ' first row.
        Dim Unit As String = 0
        Dim repVendorOrderSheetlist As New List(Of repVendorOrderSheet)
        Dim repMaterialRequirementlist As New List(Of repMaterialRequirement)
        Dim repMaterialRequirement As repMaterialRequirement
        ' Qualitylist, Designlist, colorlist and Qtylist are parallel lists: index n of each
        ' describes the nth sheet row added to the report, and the grouping after the loop relies
        ' on that alignment.
        Dim Qualitylist As New List(Of String)
        Dim Designlist As New List(Of String)
        Dim colorlist As New List(Of String)
        Dim Qtylist As New List(Of Decimal)
        ' Reads the slip's order and due dates. If several rows share the slip number, the last
        ' one read wins; with no row both dates stay Nothing.
        Dim SQLiso As String = "select dat,dd from issueorder where slipno=@slipno"
        ' The date query and the issue-row query both run on con, the connection that has to be
        ' open on entry.
        Dim cmd As New MySqlCommand(SQLiso, con)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        Dim rd1 As MySqlDataReader
        Dim orderdate As String
        Dim returndate As String
        rd1 = cmd.ExecuteReader
        While rd1.Read
            orderdate = rd1.GetString(0)
            returndate = rd1.GetString(1)
        End While
        Dim issueDate As String = orderdate
        Dim dueDate As String = returndate
        ' rd1 must be closed before the next reader is executed on con, because a MySqlConnection
        ' allows only one open reader at a time.
        rd1.Close()
        Dim sql As String = "select osno,tno,quantity,len,startbale,endbale,paymode,osno,mapshad,osno from issueorder where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        rd1 = cmd.ExecuteReader
        Dim rwc As Integer = 13
        Dim multify As Integer
        Dim size As String
        Dim finishedunfinished As String
        Dim process As String
        Dim PoNo As String
        Dim materialList As New List(Of String)
        Dim Warp As String
        Dim Weft As String
        Dim PileHeight As String
        Dim grossWeight As String
        Dim returnDate2 As String
        Dim size2 As New List(Of String)
        Dim quantity2 As New List(Of Decimal)
        Dim Total As Integer = 0
        Dim rowCount As Integer = 0
        Dim totalcolorandunit As Integer
        Dim ArEaM As Double = 0
        Dim total2 As Double = 0.0
        Dim srno As Integer = 1
        ' rd1 stays open on con for the whole loop, which is why every lookup inside it runs on
        ' con1, con2 or con3 instead.
        While rd1.Read
            size = ""
            Dim BrandRate As String = ""
            ' con1 is opened once per issue row and carries the option reader and then the
            ' sheetdetails reader, one after the other.
            con1.Open()
            Try
                ' Only the first orderoptions row is used, through Exit While. The variables are
                ' declared outside the loop and never cleared, so when no row matches, warp, weft,
                ' pile height and gross weight carry over from the previous issue row.
                sql = "select warp,weft,pileheight,grweight,productionmmanager from orderoptions where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(sql, con1)
                cmd.Parameters.AddWithValue("@osno", rd1.GetValue(0).ToString())
                cmd.Parameters.AddWithValue("@tno", rd1.GetValue(1).ToString())
                Dim rdOption As MySqlDataReader = cmd.ExecuteReader
                While rdOption.Read
                    Warp = rdOption.GetString(0)
                    Weft = rdOption.GetString(1)
                    PileHeight = rdOption.GetString(2)
                    returnDate2 = rdOption.GetString(4)
                    grossWeight = rdOption.GetString(3)
                    Exit While
                End While
                rdOption.Close()
                con3.Close()
            Catch ex As Exception
                ' A failed option lookup is logged, and the code still goes on to the sheetdetails
                ' query for the same issue row.
                WriteLog(ex.Message, "printIssueOrderRDLC", "Issue Order 01")
                con3.Close()
            End Try
            Try
                ' Each sheetdetails row of this osno and tno yields one report row, so an issue
                ' row with no sheet rows adds nothing to the report. Any exception in this block
                ' ends the remaining sheet rows of the current issue row without logging, and the
                ' outer loop moves on to the next issue row.
                sql = "select quality, design, color, siz,avgwt from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(sql, con1)
                cmd.Parameters.AddWithValue("@osno", rd1.GetString(0))
                cmd.Parameters.AddWithValue("@tno", rd1.GetString(1))
                Dim rd As MySqlDataReader = cmd.ExecuteReader
                While rd.Read
                    ' size holds the issue row's unit code, not a dimension. It decides below
                    ' whether the weaving rate is also matched on size.
                    size = rd1.GetValue(3)
                    Dim repVendorOrderSheet As New repVendorOrderSheet
                    ' srno numbers the report rows 1, 2, 3 and so on across all issue rows of the
                    ' slip, not per issue row.
                    repVendorOrderSheet.SerialNo = srno
                    repVendorOrderSheet.CompanyName = CompanyNam
                    repVendorOrderSheet.CompanyAddress = CompanyAddress1

                    ' IssueQuality joins columns 4 and 5 of the issue row with " - ". The design
                    ' and colour come from the sheet row.
                    repVendorOrderSheet.IssueQuality = rd1.GetString(4) & " - " & rd1.GetString(5)
                    repVendorOrderSheet.IssueDesign = rd.GetString(1)
                    repVendorOrderSheet.Color = rd.GetString(2)
                    repVendorOrderSheet.PersonName = cmbid.Text & " ; " & cmbid.Text & " ; " & cmbid.Text
                    repVendorOrderSheet.ReturnDate = dueDate


                    repVendorOrderSheet.OrderDate = issueDate
                    repVendorOrderSheet.PONO = rd1.GetValue(0)
                    ' FinishedUnFinished and Process take columns 7 and 8 of the issue row, and
                    ' PONO takes column 0.
                    repVendorOrderSheet.FinishedUnFinished = rd1.GetValue(7)
                    repVendorOrderSheet.Process = rd1.GetValue(8)
                    Try
                        repVendorOrderSheet.GrossWeight = grossWeight & " " & "Kgs"
                    Catch ex As Exception
                        repVendorOrderSheet.GrossWeight = "0"
                    End Try

                    Try
                        repVendorOrderSheet.NetWeight = rd.GetValue(4) & " " & "Kgs"
                    Catch ex As Exception
                        repVendorOrderSheet.NetWeight = "0"
                    End Try

                    repVendorOrderSheet.Weft = Weft

                    repVendorOrderSheet.Warp = Warp
                    repVendorOrderSheet.PileHeight = PileHeight
                    ' The slip text is compared with a number, so VB converts it to a numeric
                    ' value. A slip such as 4321 gets the weaving title. A slip such as 500123
                    ' gets the sub-contractor title, with column 9 of the issue row appended after
                    ' " / ". Text that is not numeric throws and is caught by the sheet-row catch.
                    If cmbchallan.Text < 500000 Then
                        repVendorOrderSheet.ReportType = "Weaving Order Sheet"
                        repVendorOrderSheet.SlipNo = "Job Order No.: " & cmbchallan.Text
                    Else
                        repVendorOrderSheet.ReportType = "Order Sheet For Sub-Contractor"
                        repVendorOrderSheet.SlipNo = "Sub Job/Job Order No.: " & cmbchallan.Text & " / " & rd1.GetString(9)
                    End If


                    srno = srno + 1
                    ' rd2 starts as Nothing so the catch can tell whether the reader was ever
                    ' opened before closing it.
                    Dim rd2 As MySqlDataReader = Nothing
                    Try
                        con2.Open()
                        ' For piece-priced rows (unit code P) the rate must also match the size in
                        ' column 6. Other units match only on quality, design, vendor id and slip.
                        ' With several distinct rates the last one read is kept, and with none
                        ' Rate is not assigned.
                        If size = "P" Then
                            sql = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and siz=@size and " & _
                                        " id=@id and slipno=@slipno"
                        Else
                            sql = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and " & _
                                                      " id=@id and slipno=@slipno"
                        End If
                        cmd = New MySqlCommand(sql, con2)
                        cmd.Parameters.AddWithValue("@qlty", rd.GetString(0))
                        cmd.Parameters.AddWithValue("@design", rd.GetString(1))
                        If size = "P" Then
                            cmd.Parameters.AddWithValue("@size", rd1.GetString(6))
                        End If
                        cmd.Parameters.AddWithValue("@id", cmbid.Text)
                        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        ' The rate reader runs on con2, since con still holds rd1 and con1 holds
                        ' the sheetdetails reader rd.
                        rd2 = cmd.ExecuteReader
                        While rd2.Read
                            repVendorOrderSheet.Rate = rd2.GetString(0)
                        End While
                        rd2.Close()
                        con2.Close()
                    Catch ex As Exception
                        WriteLog(ex.Message, "printIssueOrderRDLC", "Issue Order 02")
                        If rd2 IsNot Nothing Then rd2.Close()
                        con2.Close()
                    End Try
                    ' cAREA is a shared field outside this method. It is zeroed before
                    ' calculateArea and read right after, so a unit code that matches none of the
                    ' branches gives an area of 0.
                    cAREA = 0
                    ' chkstnd chooses the size string passed to calculateArea: when checked it
                    ' uses the sheetdetails size (siz), otherwise column 6 of the issue row. The
                    ' unit code in column 3 picks both the measuring unit and the label stored in
                    ' Unit.
                    If chkstnd.Checked = True Then
                        If rd1.GetValue(3) = "M" Then
                            calculateArea(rd.GetString(3), "Meter")
                            Unit = "Sq.Mtr"
                        ElseIf rd1.GetValue(3) = "F" Then
                            calculateArea(rd.GetString(3), "Feet")
                            Unit = "Sq.Ft"
                        ElseIf rd1.GetValue(3) = "Y" Then
                            calculateArea(rd.GetString(3), "Yard")
                            Unit = "Sq.Yrd"
                        ElseIf rd1.GetValue(3) = "I" Then
                            calculateArea(rd.GetString(3), "Inch")
                            Unit = "Sq.Inch"
                        ElseIf rd1.GetValue(3) = "P" Then
                            calculateArea(rd.GetString(3), "Piece")
                            Unit = "Piece"
                        End If
                    Else
                        ' Only "Piece." in this branch ends with a dot, so it is the one unit
                        ' here that does not match the names tested under ChkalMtr below.
                        If rd1.GetValue(3) = "M" Then
                            calculateArea(rd1.GetString(6), "Meter")
                            Unit = "Sq.Mtr"
                        ElseIf rd1.GetValue(3) = "F" Then
                            calculateArea(rd1.GetString(6), "Feet")
                            Unit = "Sq.Ft"
                        ElseIf rd1.GetValue(3) = "Y" Then
                            calculateArea(rd1.GetString(6), "Yard")
                            Unit = "Sq.Yrd"
                        ElseIf rd1.GetValue(3) = "I" Then
                            calculateArea(rd1.GetString(6), "Inch")
                            Unit = "Sq.Inch"
                        ElseIf rd1.GetValue(3) = "P" Then
                            calculateArea(rd1.GetString(6), "Piece")
                            Unit = "Piece."

                        End If
                    End If
                    Dim AREA As String = 0
                    ' The per-piece area is rounded to three decimals first and then multiplied by
                    ' the issue quantity, both through string-to-number conversion. For example,
                    ' 2.3456 becomes 2.346, and with quantity 4 the row area is 9.384, which AREA
                    ' holds as the text "9.384".
                    cAREA = Format(cAREA, "0.000") * rd1.GetString(2)
                    AREA = Format(cAREA, "0.000")
                    ' ChkalMtr converts the row area to square metres, using 9 sq ft or 1296 sq in
                    ' per square yard and 0.836 sq m per square yard. For example, 9.384 sq ft
                    ' becomes 9.384 / 9 × 0.836 ≈ 0.8717. A unit with no branch keeps its area and
                    ' its label.
                    If ChkalMtr.Checked = True Then
                        If Unit = "Sq.Mtr" Then
                            cAREA = Format(cAREA, "0.000")
                            Unit = "Sq.Mtr"
                        ElseIf Unit = "Sq.Ft" Then
                            cAREA = Format(cAREA, "0.000") / 9 * 0.836
                            Unit = "Sq.Mtr"
                        ElseIf Unit = "Sq.Inch" Then
                            cAREA = Format(cAREA, "0.000") / 1296 * 0.836
                            Unit = "Sq.Mtr"
                        ElseIf Unit = "Sq.Yrd" Then
                            cAREA = Format(cAREA, "0.000") * 0.836
                            Unit = "Sq.Mtr"
                        ElseIf Unit = "Piece" Then
                            cAREA = Format(cAREA, "0.000")
                            Unit = "Piece"
                        End If
                        cAREA = cAREA
                        ' After conversion AREA takes the unrounded cAREA, so converted areas are
                        ' not cut to three decimals as unconverted ones are.
                        AREA = cAREA
                    End If
                    repVendorOrderSheet.IssueArea = AREA
                    repVendorOrderSheet.Unit = Unit
                    ' IssueSize shows the issue row's size and the sheet's size side by side,
                    ' whichever one chkstnd selected for the area.
                    repVendorOrderSheet.IssueSize = rd1.GetString(6) & " - " & rd.GetString(3)
                    repVendorOrderSheet.SizeUnit = Unit
                    repVendorOrderSheet.IssueQuantity = rd1.GetString(2)

                    ' ArEaM sums AREA over every sheet row of the slip. In the branch where
                    ' CheckBox7 is unchecked, it is the base for each material's wastage.
                    ArEaM = ArEaM + AREA
                    total2 = total2 + cAREA

                    con2.Open()
                    ' The count query and the material query both reuse con2, which was closed
                    ' after the rate lookup and is closed again after the material query.
                    sql = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                    cmd = New MySqlCommand(sql, con2)
                    cmd.Parameters.AddWithValue("@quality", rd.GetString(0))
                    cmd.Parameters.AddWithValue("@design", rd.GetString(1))
                    cmd.Parameters.AddWithValue("@color", rd.GetString(2))
                    Dim rdCount As MySqlDataReader = cmd.ExecuteReader
                    While rdCount.Read
                        rowCount = rowCount + 1
                    End While
                    rdCount.Close()
                    Dim flag As Boolean = False
                    ' materialList and size2 are filled here per sheet row but cleared again
                    ' before the material grouping. From this query only the wastage reaches the
                    ' report row: the last matching row's value, or 0 when the quality and design
                    ' have no material setting.
                    materialList.Clear()
                    size2.Clear()
                    repVendorOrderSheet.Wastage = 0
                    sql = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design"
                    cmd = New MySqlCommand(sql, con2)
                    cmd.Parameters.AddWithValue("@quality", rd.GetString(0))
                    cmd.Parameters.AddWithValue("@design", rd.GetString(1))
                    Dim rdMat As MySqlDataReader = cmd.ExecuteReader
                    While rdMat.Read
                        flag = True
                        materialList.Add(rdMat.GetString(1))
                        size2.Add(rdMat.GetString(2))
                        repVendorOrderSheet.Wastage = rdMat.GetValue(3)
                    End While
                    rdMat.Close()
                    ' The row is added only after all of its lookups, so an exception before this
                    ' point leaves this sheet row out of the report.
                    repVendorOrderSheetlist.Add(repVendorOrderSheet)
                    con2.Close()
                    rwc = rwc + 1
                    ' These four appends keep the parallel lists aligned, one entry per report
                    ' row. The area is the value shown on the report, converted to square metres
                    ' when ChkalMtr is checked.
                    Qualitylist.Add(rd.GetString(0))
                    Designlist.Add(rd.GetString(1))
                    colorlist.Add(rd.GetString(2))
                    Qtylist.Add(AREA)
                End While
                rd.Close()
                con1.Close()
            Catch ex As Exception
                con1.Close()
            End Try

        End While


        rd1.Close()
        ' With CheckBox7 unchecked, materials are looked up by quality and design only, and
        ' wastage is scaled by the total area. With it checked, the lookup also filters on colour,
        ' reads make_color, and scales wastage by each material's own quantity.
        If CheckBox7.Checked = False Then

            Dim groupdQuality As New List(Of String)
            Dim groupdDesign As New List(Of String)
            Dim groupdColor As New List(Of String)
            Dim groupdQuantity As New List(Of Decimal)
            Dim q As Decimal = 0
            Dim color As Integer
            Dim chk As Boolean = False

            ' Groups the sheet rows by quality, design and colour in order of first appearance,
            ' summing their areas. For example, (Q1, D1, Red, 10), (Q1, D1, Red, 5) and (Q1, D1,
            ' Blue, 3) give (Q1, D1, Red, 15) and (Q1, D1, Blue, 3). Each new key rescans the
            ' whole list, so the cost grows with the square of the row count.
            For i = 0 To Designlist.Count - 1
                If i = 0 Then
                    groupdDesign.Add(Designlist(i))
                    groupdColor.Add(colorlist(i))
                    groupdQuality.Add(Qualitylist(i))

                    ' For i = 0, groupdDesign(i) and its sibling lists hold the entries just added
                    ' at index 0, so the scan compares against row 0's own key.
                    For j = 0 To Qtylist.Count - 1
                        If groupdDesign(i) = Designlist(j) And groupdColor(i) = colorlist(j) And groupdQuality(i) = Qualitylist(j) Then
                            q = q + Qtylist(j)
                        End If
                    Next
                    groupdQuantity.Add(q)
                Else
                    ' chk marks a key that is already grouped. It and q are reset at the end of
                    ' every pass.
                    For k = 0 To groupdDesign.Count - 1
                        If groupdDesign(k) = Designlist(i) And groupdColor(k) = colorlist(i) And groupdQuality(k) = Qualitylist(i) Then
                            chk = True
                        End If
                    Next
                    If chk = False Then
                        For j = 0 To Qtylist.Count - 1
                            If Designlist(i) = Designlist(j) And colorlist(i) = colorlist(j) And Qualitylist(i) = Qualitylist(j) Then
                                q = q + Qtylist(j)
                            End If
                        Next
                        groupdDesign.Add(Designlist(i))
                        groupdColor.Add(colorlist(i))
                        groupdQuality.Add(Qualitylist(i))
                        groupdQuantity.Add(q)
                    End If
                End If
                chk = False
                q = 0
            Next
            Dim make_color As New List(Of String)
            Dim groupByMaterial As New List(Of String)
            Dim groupBySubMaterial As New List(Of String)
            Dim groupByColor2 As New List(Of String)
            Dim groupbyquantity As New List(Of Decimal)
            Dim groupdQuality2 As New List(Of String)
            Dim groupdDesign2 As New List(Of String)
            Dim flag2 As Boolean = False
            ' The lists filled during the sheet loop are emptied so the material expansion below
            ' starts from nothing.
            materialList.Clear()
            size2.Clear()
            quantity2.Clear()
            Dim q1, color1, q3 As String
            Dim q2 As Decimal
            ' Indexing (0) requires at least one loaded sheet row. With none, the index error is
            ' ignored and the material list stays empty.
            Try
                q1 = groupdQuality(0)
                color1 = groupdDesign(0) & "_" & groupdColor(0)
            Catch ex As Exception

            End Try
            Dim flag3, flag4 As Boolean
            flag3 = False
            Dim matQualityList As New List(Of String)
            Dim matDesignList As New List(Of String)
            Dim matColorList As New List(Of String)
            ' Expands each group into its materials. Every materialsetting2 row for the group's
            ' quality and design (colour is not part of this filter) adds a material, a
            ' submaterial, a colour and a quantity equal to the setting's quantity times the
            ' group's area, for example 0.2 × 15 = 3. The group's quality, design and colour are
            ' copied alongside, so each entry records which group it came from.
            For i = 0 To groupdDesign.Count - 1
                ' con3 is opened and closed once per group, so it must be closed before the loop
                ' starts.
                con3.Open()
                Dim qty2 As Decimal = 0
                flag3 = False
                sql = "select quantity,material,submaterial,color from materialsetting2 where quality=@quality and design=@design"
                cmd = New MySqlCommand(sql, con3)
                cmd.Parameters.AddWithValue("@quality", groupdQuality(i))
                cmd.Parameters.AddWithValue("@design", groupdDesign(i))
                Dim rd2 As MySqlDataReader = cmd.ExecuteReader
                While rd2.Read
                    flag3 = True
                    materialList.Add(rd2.GetString(1))
                    size2.Add(rd2.GetString(2))
                    make_color.Add(rd2.GetString(3))
                    ' The quantity is read as a string, and multiplying it by a Decimal makes VB
                    ' convert it. A non-numeric quantity throws out of the method, so the report
                    ' is not shown.
                    quantity2.Add(rd2.GetString(0) * groupdQuantity(i))
                    matQualityList.Add(groupdQuality(i))
                    matDesignList.Add(groupdDesign(i))
                    matColorList.Add(groupdColor(i))
                End While
                rd2.Close()
                con3.Close()
            Next
            ' groupdQuantity is emptied here and refilled below with one total per material key.
            ' From here on it is indexed like groupByMaterial, not like the sheet groups.
            groupdQuantity.Clear()
            Dim Q4 As Decimal = 0
            Dim makecolor As New List(Of String)
            ' Groups the material entries by material, submaterial and colour, summing their
            ' quantities, in the same first-appearance way as the sheet grouping. A merged key
            ' keeps the quality, design and colour of its first entry. groupByColor2 receives the
            ' quality and groupdQuality2 the design, and the lookups below pass them as @quality
            ' and @design.
            For i = 0 To materialList.Count - 1
                Dim cQty As Decimal = 0
                Dim cQty1 As Decimal = 0
                flag4 = False
                If i = 0 Then
                    groupByMaterial.Add(materialList(i))
                    groupBySubMaterial.Add(size2(i))
                    makecolor.Add(make_color(i))
                    groupByColor2.Add(matQualityList(i))
                    groupdQuality2.Add(matDesignList(i))
                    ' matColorList is filled together with materialList, so it is non-empty
                    ' whenever this loop runs.
                    If matColorList.Count > 0 Then
                        groupdDesign2.Add(matColorList(i))
                    End If

                    For j = 0 To materialList.Count - 1
                        Dim s1 As String = materialList(j)
                        Dim s2 As String = size2(j)
                        Dim s3 As String = materialList(i)
                        Dim s4 As String = size2(i)

                        Q4 = quantity2(j)
                        If materialList(i) = materialList(j) And size2(i) = size2(j) And make_color(i) = make_color(j) Then
                            cQty = cQty + quantity2(j)
                        End If
                    Next
                    ' The total for key 0 is appended at once. Later keys append theirs only when
                    ' first seen, which keeps groupdQuantity aligned with groupByMaterial.
                    groupdQuantity.Add(cQty)
                    cQty = 0
                Else
                    cQty = 0
                    For ii = 0 To groupByMaterial.Count - 1
                        If groupByMaterial(ii) = materialList(i) And groupBySubMaterial(ii) = size2(i) And makecolor(ii) = make_color(i) Then
                            flag2 = True
                        End If
                    Next
                    If flag2 = False Then
                        For j = 0 To materialList.Count - 1
                            Dim s1 As String = materialList(j)
                            Dim s2 As String = size2(j)
                            Dim s3 As String = materialList(i)
                            Dim s4 As String = size2(i)
                            Q4 = quantity2(j)
                            If materialList(i) = materialList(j) And size2(i) = size2(j) And make_color(i) = make_color(j) Then
                                cQty = cQty + quantity2(j)
                            End If
                        Next
                        groupByMaterial.Add(materialList(i))
                        groupBySubMaterial.Add(size2(i))
                        makecolor.Add(make_color(i))
                        groupByColor2.Add(matQualityList(i))
                        groupdQuality2.Add(matDesignList(i))
                        If matColorList.Count > 0 Then
                            groupdDesign2.Add(matColorList(i))
                        End If
                        groupdQuantity.Add(cQty)
                    End If
                End If
                flag3 = False
                cQty = 0
                flag2 = False
            Next
            ' Builds one repMaterialRequirement per material key, in the order the keys were first
            ' seen.
            For i = 0 To groupByMaterial.Count - 1
                repMaterialRequirement = New repMaterialRequirement
                repMaterialRequirement.Material = groupByMaterial(i)
                repMaterialRequirement.SubMaterial = groupBySubMaterial(i)
                Dim rt, rate2 As Decimal
                rt = 0
                rate2 = 0
                Dim rd3 As MySqlDataReader
                Try
                    con2.Open()
                    sql = "select quantity,wastage from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design "
                    cmd = New MySqlCommand(sql, con2)
                    cmd.Parameters.AddWithValue("@material", groupByMaterial(i))
                    cmd.Parameters.AddWithValue("@submaterial", groupBySubMaterial(i))
                    cmd.Parameters.AddWithValue("@quality", groupByColor2(i))
                    cmd.Parameters.AddWithValue("@design", groupdQuality2(i))
                    rd3 = cmd.ExecuteReader
                    While rd3.Read
                    End While
                    rt = Format(rd3.GetValue(0), "0.000")
                    rate2 = rd3.GetValue(1)

                    rate2 = Format(rate2, "0.000")
                    repMaterialRequirement.MaterialRate = rt & " + " & rate2
                    rd3.Close()
                    con2.Close()
                Catch ex As Exception
                    rd3.Close()
                    con2.Close()
                End Try
                ' RequirementQuantity receives the key's summed quantity, that is the setting
                ' quantities times the grouped areas.
                repMaterialRequirement.RequirementQuantity = repMaterialRequirement.RequirementQuantity + groupdQuantity(i)
                Dim rd4 As MySqlDataReader
                Dim cmd2 As New MySqlCommand
                Try
                    Dim q01 As Decimal = groupdQuantity(i)
                    Dim cq As Decimal = 0
                    Dim cq1 As Decimal = 0
                    Dim cq2 As Decimal = 0
                    con2.Open()
                    If RadioButton1.Checked = True Then
                        sql = "select wastage from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design"
                    Else
                        sql = "select wastage from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design "
                    End If
                    cmd2 = New MySqlCommand(sql, con2)
                    cmd2.Parameters.AddWithValue("@material", groupByMaterial(i))
                    cmd2.Parameters.AddWithValue("@submaterial", groupBySubMaterial(i))
                    cmd2.Parameters.AddWithValue("@quality", groupByColor2(i))
                    cmd2.Parameters.AddWithValue("@design", groupdQuality2(i))
                    rd4 = cmd2.ExecuteReader
                    While rd4.Read
                        Try
                            ' When several wastage rows match, the last readable one is kept. A
                            ' value that cannot be converted is skipped, and cq keeps its earlier
                            ' value, 0 if none was read.
                            cq = rd4.GetValue(0)
                        Catch ex As Exception

                        End Try
                    End While
                    rd4.Close()
                    Dim makecolorList As String = ""
                    If groupdDesign2.Count > 0 Then
                        sql = "Select make_color from materialsetting2 where material=@material and submaterial=@submaterial and quality=@quality and design=@design"
                    Else
                        sql = "Select make_color from materialsetting2 where material=@material and submaterial=@submaterial and quality=@quality and design=@design"
                    End If

                    ' This query runs on con, which is free again because rd1 was closed after the
                    ' sheet loop.
                    cmd2 = New MySqlCommand(sql, con)
                    cmd2.Parameters.AddWithValue("@material", repMaterialRequirement.Material)
                    cmd2.Parameters.AddWithValue("@submaterial", repMaterialRequirement.SubMaterial)
                    cmd2.Parameters.AddWithValue("@quality", groupByColor2(i))
                    cmd2.Parameters.AddWithValue("@design", groupdQuality2(i))
                    rd4 = cmd2.ExecuteReader
                    While rd4.Read
                        makecolorList = rd4.GetValue(0)
                    End While
                    rd4.Close()
                    ' ItemColor is the colour collected from materialsetting2 during expansion,
                    ' not the sheet row's colour. Ply is the key's 1-based position, so the first
                    ' key is ply 1.
                    repMaterialRequirement.ItemColor = makecolor(i)
                    repMaterialRequirement.Ply = (i + 1)
                    con2.Close()
                    ' Wastage here is the material's wastage factor times ArEaM, the total area of
                    ' all report rows, not this material's own quantity. For example, a factor of
                    ' 0.05 and ArEaM of 24.384 give 1.2192, stored as 1.219. With a requirement of
                    ' 3, this adds 4.219 to BalanceQuantity.
                    cq1 = cq * ArEaM
                    cq1 = Format(cq1, "0.000")
                    repMaterialRequirement.Wastage = cq1
                    repMaterialRequirement.BalanceQuantity = repMaterialRequirement.BalanceQuantity + (groupdQuantity(i) + cq1)

                    Try

                        con2.Open()

                        sql = "Select wastage from materialsetting2 where material=@material and submaterial=@submaterial and quality=@quality and design=@design"
                        cmd2 = New MySqlCommand(sql, con2)
                        cmd2.Parameters.AddWithValue("@material", repMaterialRequirement.Material)
                        cmd2.Parameters.AddWithValue("@submaterial", repMaterialRequirement.SubMaterial)
                        cmd2.Parameters.AddWithValue("@quality", groupByColor2(i))
                        cmd2.Parameters.AddWithValue("@design", groupdQuality2(i))
                        rd4 = cmd2.ExecuteReader
                        While rd4.Read
                            cq2 = rd4.GetValue(0)
                        End While
                        rd4.Close()
                        con2.Close()
                    Catch ex As Exception
                        rd4.Close()
                        con2.Close()
                    End Try
                Catch ex As Exception
                    rd4.Close()
                    con2.Close()
                End Try
                rwc = rwc + 1
                ' The row is appended even when a lookup above failed, carrying whatever fields
                ' were set before the failure.
                repMaterialRequirementlist.Add(repMaterialRequirement)
            Next
        Else

            Dim groupByQuality1 As New List(Of String)
            Dim groupByDesign1 As New List(Of String)
            Dim groupByColor1 As New List(Of String)
            Dim groupByQuantity1 As New List(Of Decimal)
            Dim q As Decimal = 0
            Dim chk As Boolean = False
            Dim color As Decimal = 0
            ' Performs the same first-appearance grouping of the sheet rows by quality, design and
            ' colour as the other branch, kept in separate lists.
            For i = 0 To Designlist.Count - 1
                If i = 0 Then
                    groupByColor1.Add(colorlist(i))
                    groupByDesign1.Add(Designlist(i))
                    groupByQuality1.Add(Qualitylist(i))
                    For j = 0 To Qtylist.Count - 1
                        If Qualitylist(i) = Qualitylist(j) And Designlist(i) = Designlist(j) And colorlist(i) = colorlist(j) Then
                            q = q + Qtylist(j)
                        End If
                    Next
                    groupByQuantity1.Add(q)
                Else
                    For k = 0 To groupByColor1.Count - 1
                        If groupByColor1(k) = colorlist(i) And groupByDesign1(k) = Designlist(i) And groupByQuality1(k) = Qualitylist(i) Then
                            chk = True
                        End If
                    Next
                    If chk = False Then
                        For j = 0 To Qtylist.Count - 1
                            If Qualitylist(i) = Qualitylist(j) And Designlist(i) = Designlist(j) And colorlist(i) = colorlist(j) Then
                                q = q + Qtylist(j)
                            End If
                        Next
                        groupByColor1.Add(colorlist(i))
                        groupByDesign1.Add(Designlist(i))
                        groupByQuality1.Add(Qualitylist(i))
                        groupByQuantity1.Add(q)
                    End If
                End If
                chk = False
                q = 0
            Next
            Dim make_color As New List(Of String)
            Dim flag2 As Boolean = False
            Dim groupdMakeColor As New List(Of String)
            Dim groupByColor As New List(Of String)
            Dim groupByQuality As New List(Of String)
            Dim groupByDesign As New List(Of String)
            Dim groupByItemColor As New List(Of String)
            Dim groupdQuantity1 As New List(Of Decimal)
            ' The per-row lists are emptied again so this branch's expansion starts from nothing.
            materialList.Clear()
            size2.Clear()
            quantity2.Clear()
            Dim q6, q5 As String
            Try
                q6 = groupByQuality1(0)
                q5 = groupByDesign1(0) & "_" & groupByColor1(0)
            Catch ex As Exception

            End Try

            Dim flag3, flag4 As Boolean
            flag3 = False
            Dim groupdColor3 As New List(Of String)
            Dim groupdColor2 As New List(Of String)
            Dim groupdColor1 As New List(Of String)




            ' Here the material lookup also matches the group's colour and reads make_color, so
            ' each colour of a design can have its own materials. Each entry's quantity is the
            ' setting quantity times the group's area.
            For i = 0 To groupByDesign1.Count - 1
                con3.Open()
                Dim qty2 As Decimal = 0
                flag3 = False
                sql = "select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color"
                cmd = New MySqlCommand(sql, con3)
                cmd.Parameters.AddWithValue("@quality", groupByQuality1(i))
                cmd.Parameters.AddWithValue("@design", groupByDesign1(i))
                cmd.Parameters.AddWithValue("@color", groupByColor1(i))
                Dim rd2 As MySqlDataReader = cmd.ExecuteReader
                While rd2.Read

                    flag3 = True
                    materialList.Add(rd2.GetString(1))
                    size2.Add(rd2.GetString(2))
                    make_color.Add(rd2.GetString(3))
                    quantity2.Add(rd2.GetString(0) * groupByQuantity1(i))
                    ' groupdColor3 holds the source group's quality, groupdColor2 its design and
                    ' groupdColor1 its colour, one entry per material entry.
                    groupdColor3.Add(groupByQuality1(i))
                    groupdColor1.Add(groupByColor1(i))
                    groupdColor2.Add(groupByDesign1(i))
                End While
                rd2.Close()

                con3.Close()
            Next
            groupByQuantity1.Clear()
            Dim Q4 As Decimal = 0
            Dim makecolor As New List(Of String)
            ' Groups the material entries by material, submaterial and make_color and sums their
            ' quantities. groupdMakeColor holds the material and groupByColor the submaterial.
            ' groupByQuality, groupByDesign and groupByItemColor hold the quality, design and
            ' colour of the key's first entry.
            For i = 0 To materialList.Count - 1
                Dim cQty As Decimal = 0
                Dim cQty1 As Decimal = 0

                flag4 = False
                cQty = 0
                If i = 0 Then
                    groupdMakeColor.Add(materialList(i))
                    groupByColor.Add(size2(i))
                    makecolor.Add(make_color(i))
                    groupByQuality.Add(groupdColor3(i))
                    groupByDesign.Add(groupdColor2(i))
                    If groupdColor1.Count > 0 Then
                        groupByItemColor.Add(groupdColor1(i))
                    End If
                    For j = 0 To materialList.Count - 1
                        Dim s1 As String = materialList(j)
                        Dim s2 As String = size2(j)
                        Dim s3 As String = materialList(i)
                        Dim s4 As String = size2(i)
                        Q4 = quantity2(j)
                        If materialList(i) = materialList(j) And size2(i) = size2(j) And make_color(i) = make_color(j) Then
                            cQty = cQty + quantity2(j)
                        End If
                    Next
                    groupByQuantity1.Add(cQty)
                    cQty = 0
                Else
                    ' flag4 marks a key that is already grouped and is cleared at the start of
                    ' each pass.
                    For j = 0 To groupdMakeColor.Count - 1

                        If groupdMakeColor(j) = materialList(i) And groupByColor(j) = size2(i) And makecolor(j) = make_color(i) Then
                            flag4 = True
                        End If
                    Next
                    If flag4 = False Then
                        For j = 0 To materialList.Count - 1
                            Dim s1 As String = materialList(j)
                            Dim s2 As String = size2(j)
                            Dim s3 As String = materialList(i)
                            Dim s4 As String = size2(i)
                            Q4 = quantity2(j)
                            If materialList(i) = materialList(j) And size2(i) = size2(j) And make_color(i) = make_color(j) Then
                                cQty = cQty + quantity2(j)
                            End If
                        Next
                        groupdMakeColor.Add(materialList(i))
                        groupByColor.Add(size2(i))
                        makecolor.Add(make_color(i))
                        groupByQuality.Add(groupdColor3(i))
                        groupByDesign.Add(groupdColor2(i))
                        If groupdColor1.Count > 0 Then
                            groupByItemColor.Add(groupdColor1(i))
                        End If
                        groupByQuantity1.Add(cQty)
                    End If
                End If
                flag3 = False
                cQty = 0
                flag2 = False
            Next
            For i = 0 To groupdMakeColor.Count - 1
                repMaterialRequirement = New repMaterialRequirement
                repMaterialRequirement.Material = groupdMakeColor(i)
                repMaterialRequirement.SubMaterial = groupByColor(i)
                Dim rate As Decimal = 0
                Dim rd3 As MySqlDataReader
                Try
                    con2.Open()

                    sql = "select distinct(purrate) from materials where material=@material and  submaterial=@submaterial"
                    cmd = New MySqlCommand(sql, con2)
                    cmd.Parameters.AddWithValue("@material", groupdMakeColor(i))
                    cmd.Parameters.AddWithValue("@submaterial", groupByColor(i))
                    rd3 = cmd.ExecuteReader
                    While rd3.Read
                    End While
                    rate = rd3.GetString(0)
                    repMaterialRequirement.MaterialRate = rate + 40
                    rd3.Close()
                    con2.Close()
                Catch ex As Exception
                    WriteLog(ex.Message, "printIssueOrderRDLC", "Issue Order 03")
                    rd3.Close()
                    con2.Close()
                End Try
                ' Unlike the other branch, RequirementQuantity is set directly to the key's total.
                repMaterialRequirement.RequirementQuantity = groupByQuantity1(i)
                Dim rd4 As MySqlDataReader
                Dim cmd2 As New MySqlCommand
                Try
                    Dim q01 As Decimal = groupByQuantity1(i)
                    Dim cq As Decimal = 0
                    Dim cq1 As Decimal = 0
                    Dim cq2 As Decimal = 0
                    con2.Open()
                    If RadioButton1.Checked = True Then
                        ' Wastage is matched on make_color as well, so two colours of the same
                        ' material can carry different factors. When several distinct values
                        ' match, the last readable one wins.
                        sql = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design and make_color=@make_color"
                    Else
                        sql = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design and make_color=@make_color"
                    End If
                    cmd2 = New MySqlCommand(sql, con2)
                    cmd2.Parameters.AddWithValue("@material", groupdMakeColor(i))
                    cmd2.Parameters.AddWithValue("@submaterial", groupByColor(i))
                    cmd2.Parameters.AddWithValue("@quality", groupByQuality(i))
                    cmd2.Parameters.AddWithValue("@design", groupByDesign(i))
                    cmd2.Parameters.AddWithValue("@make_color", makecolor(i))
                    rd4 = cmd2.ExecuteReader
                    While rd4.Read
                        Try
                            cq = rd4.GetString(0)
                        Catch ex As Exception
                        End Try
                    End While
                    rd4.Close()
                    repMaterialRequirement.ItemColor = makecolor(i)
                    repMaterialRequirement.Ply = (i + 1)
                    con2.Close()
                    ' Wastage scales the factor by this material's own total and is rounded to two
                    ' decimals. For example, 0.05 × 3 = 0.15, giving a balance of 3.15.
                    cq1 = cq * q01
                    cq1 = Format(cq1, "0.00")
                    repMaterialRequirement.Wastage = cq1
                    repMaterialRequirement.BalanceQuantity = groupByQuantity1(i) + cq1


                    Try
                        Dim cq3 As Decimal

                        con2.Open()

                        sql = "select distinct(purrate) from materials where material=@material and submaterial=@submaterial"
                        cmd2 = New MySqlCommand(sql, con2)
                        cmd2.Parameters.AddWithValue("@material", groupdMakeColor(i))
                        cmd2.Parameters.AddWithValue("@submaterial", groupByColor(i))
                        rd4 = cmd2.ExecuteReader
                        While rd4.Read
                            cq3 = rd4.GetString(0)
                        End While
                        rd4.Close()
                        con2.Close()
                    Catch ex As Exception
                        rd4.Close()
                        con2.Close()
                    End Try


                Catch ex As Exception
                    rd4.Close()
                    con2.Close()
                End Try
                rwc = rwc + 1
                repMaterialRequirementlist.Add(repMaterialRequirement)
            Next

        End If
        ' Both lists replace the report's binding-source data before the viewer is refreshed, so
        ' the report shows only this slip.
        frmVendorOrdersheetIssueOrder2.repVendorOrderSheetBindingSource.DataSource = repVendorOrderSheetlist

        frmVendorOrdersheetIssueOrder2.repMaterialRequirementBindingSource.DataSource = repMaterialRequirementlist
        frmVendorOrdersheetIssueOrder2.ReportViewer1.Refresh()

        ' A report form that is already visible is brought to the front instead of being shown
        ' again.
        If frmVendorOrdersheetIssueOrder2.Visible = True Then
            frmVendorOrdersheetIssueOrder2.Focus()
        Else
            frmVendorOrdersheetIssueOrder2.Show()
        End If
        ' con is closed and reopened, which also releases any reader still open on it, and hands
        ' the caller an open main connection.
        con.Close()
        con.Open()
    End Function


End Class
