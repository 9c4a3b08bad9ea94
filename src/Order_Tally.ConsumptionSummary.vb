' Builds an Excel consumption report for the ID in ComboBox1 over the Datfrom to Datto range by
' filling a template workbook and saving a timestamped copy. A first pass reads received rows and
' totals their area two ways: by sheet name into MaterialT and quantityT1, and by (quality,
' design, color) triple into parallel lists with recarea. It then writes one block per distinct
' issued material, and each block has received totals, required quantities, issued quantities and
' a balance. Required quantities come from materialsetting recipes, applied either to issue orders
' or to the received triples depending on RadioButton1. They are computed only while writing the
' first block and reused for later ones. Nested queries run on con1, con2 and con3 because a
' reader stays open on the connection that ran the outer query.
Imports MySql.Data.MySqlClient

Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads ComboBox1, Datfrom, Datto, RadioButton1 and the selection of lv. con must already be
    ''' open, since its commands run here without an Open call. con1, con2 and con3 must be closed
    ''' on entry, because each is opened here before use.
    ''' </summary>
    Sub Summery_wise()
        Dim slipDefault As String = "A10"

        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        ' The template is opened from the Common Files folder under the program's startup path.
        ' The changes are saved under a new name at the end, so that save does not overwrite the
        ' template file itself.
        xlWorkBook = xlapp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Mat_issue_consumption.xls")
        ' The sheet is looked up by the name "sheet1", so the template must contain a sheet with
        ' that name.
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        ' Making Excel visible before the loops lets the user watch the cells fill as they are
        ' written.
        xlapp.Application.Visible = True
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        indexes = lv.SelectedIndices
        ' Each selected index overwrites slip, so slip ends as the text of the second column of
        ' the last selected row. If nothing is selected, slip keeps the value it held before. It
        ' is used only in the saved file name.
        For Each index In indexes
            slip = lv.Items(index).SubItems(1).Text
        Next
        Dim cmd As New MySqlCommand()
        Dim metr As Integer = 0
        Dim area As Integer = 0
        Dim continued As Integer = 0
        Dim cmdReader, cmdReader1, cmdReader2, cmdReader5, cmdReader7, cmdReader8, cmdReadery As MySqlDataReader
        xlWorkSheet.Cells(5, 5) = "Print Date " & Format(Now, "dd/MM/yyyy")
        xlWorkSheet.Cells(6, 5) = "From " & Datfrom.Text & " To " & Datto.Text
        xlWorkSheet.Cells(5, 1) = "ID :" & ComboBox1.Text
        Dim quantityA As Decimal = 0
        Dim unit As String
        Dim quantityJ As Decimal = 0
        Dim quantityT As Decimal = 0
        Dim tno As String = Nothing
        ' i is the row cursor for the blocks. For example, the first block raises it to 10 for the
        ' material name and then to 14. Section headers go on row 13, item names on row 14 and
        ' quantities on row 15. Adding 2 at the end of the block leaves 16, so the next material
        ' name lands on row 17.
        Dim i As Integer = 9

        ' recdesign, recqlty, reccolor and recarea are parallel lists. Index k in each of them
        ' describes one distinct received (quality, design, color) triple and its summed area.
        Dim recdesign As New List(Of String)
        Dim recqlty As New List(Of String)
        Dim reccolor As New List(Of String)
        Dim recarea As New List(Of Decimal)
        Dim quantityU As Decimal = 0
        Dim quantityV As Decimal = 0
        Dim areaV As Decimal = 0
        Dim Quantity As Decimal = 0
        Dim AreaText As String = ""
        Dim ckDesign As Boolean = False
        Dim matchIndex As Integer = 0
        ' MaterialT and quantityT1 are parallel lists that map each sheet name, taken from column
        ' 14 of sheetdetails, to the total received area under it. They feed the received section
        ' of every block.
        Dim MaterialT As New List(Of String)
        Dim quantityT1 As New List(Of Decimal)
        ' DesignnQ and quantityQ hold the current block's required item names and rounded
        ' quantities for the balance section. They are cleared at the end of each block.
        Dim DesignnQ As New List(Of String)
        Dim quantityQ As New List(Of Decimal)
        Dim q As Integer = 0
        Dim tQuantity As Decimal = 0
        Dim ch As Integer
        ' The reader on con stays open for the whole loop, which is why the sheetdetails lookup
        ' for each row goes through con1.
        cmd = New MySqlCommand("select * from recieved where  id=@id order by slipno", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        cmdReader = cmd.ExecuteReader()
        Dim tTotal As Decimal = 0
        Try
        While (cmdReader.Read())
            Dim AreaTextA As String = ""
            ' A row counts only when both CheckGreaterMonth calls return True. The row's date in
            ' column 12 is passed after Datfrom in the first call and before Datto in the second.
            ' Column 13 holds the one-letter unit code used below.
            If (CheckGreaterMonth(Datfrom.Text, cmdReader.GetString(12)) And CheckGreaterMonth(cmdReader.GetString(12), Datto.Text)) Then
                unit = cmdReader.GetString(13)
                ' con1 is opened for each qualifying row and closed at the end of that row. If
                ' anything throws in between, the Finally below closes it as well.
                con1.Open()
                ' The lookup is keyed by columns 1 and 4 of the received row, and only the first
                ' returned row is read.
                cmd = New MySqlCommand("select * from sheetdetails where osno=@osno and tno=@tno", con1)
                cmd.Parameters.AddWithValue("@osno", cmdReader.GetString(1))
                cmd.Parameters.AddWithValue("@tno", cmdReader.GetString(4))
                cmdReader2 = cmd.ExecuteReader()
                ' If sheetdetails has no row, GetString throws and the outer Catch only closes
                ' the reader. AreaTextA then stays empty, no triple is added, ckDesign is
                ' False, and the row's area is still counted below under an empty name.
                ckDesign = False
                ' cmdReader2 is closed on both the normal path and the Catch path, so con1 can be
                ' closed and reopened for the next row's lookup.
                Try
                    cmdReader2.Read()
                    AreaText = cmdReader2.GetString(14)
                    AreaTextA = AreaText
                    Try

                        ' continued counts entries in reccolor, recqlty and recdesign. The first
                        ' entry is added without searching.
                        If (continued = 0) Then
                            AreaTextA = AreaText
                            Dim firstColor As String = cmdReader2.GetString(4)
                            Dim firstDesign As String = cmdReader2.GetString(2)
                            reccolor.Add(firstColor)
                            recqlty.Add(AreaText)
                            recdesign.Add(firstDesign)
                            continued = continued + 1
                        Else
                            ' The search is linear over all triples found so far, so each row
                            ' costs time in proportion to the number of distinct triples.
                            For A = 0 To recqlty.Count - 1
                                ' A match sets matchIndex so this row's area is added to that
                                ' entry of recarea instead of a new one.
                                If ((recqlty(A) = AreaText) And (recdesign(A) = cmdReader2.GetString(2)) And (reccolor(A) = cmdReader2.GetString(4))) Then
                                    matchIndex = A
                                    ckDesign = True
                                    Exit For
                                End If
                            Next
                            ' No existing triple matched, so a new one is appended from columns
                            ' 14, 2 and 4, and continued grows by one. AreaTextA keeps the column
                            ' 14 text for the sheet-name grouping below.
                            If (ckDesign = False) Then
                                AreaTextA = cmdReader2.GetString(14)
                                reccolor.Add(cmdReader2.GetString(4))
                                recqlty.Add(cmdReader2.GetString(14))
                                recdesign.Add(cmdReader2.GetString(2))
                                continued = continued + 1
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    cmdReader2.Close()
                Catch ex As Exception
                    cmdReader2.Close()
                End Try
                quantityV += cmdReader.GetString(10)
                ' The unit letter picks the unit name passed to calculateArea together with the
                ' size text in column 11. The products below use cAREA as it stands after this
                ' call, scaled by column 7.
                If (unit = "M") Then
                    calculateArea(cmdReader.GetString(11), "Meter")
                ElseIf (unit = "F") Then
                    calculateArea(cmdReader.GetString(11), "Feet")
                ElseIf (unit = "Y") Then
                    calculateArea(cmdReader.GetString(11), "Yard")
                ElseIf (unit = "I") Then
                    calculateArea(cmdReader.GetString(11), "Inch")
                ElseIf (unit = "P") Then
                    calculateArea(cmdReader.GetString(11), "Piece")
                End If
                Dim checkRquanty As Boolean = False
                ' q counts the entries of MaterialT, and the first row is added without a search.
                ' For example, rows with sheet names X, Y and X and areas 20, 5 and 10 give
                ' MaterialT X, Y and quantityT1 30, 5. An area of 20 comes from a cAREA of 4 times
                ' a column 7 value of 5.
                If (q = 0) Then
                    quantityT1.Add(cAREA * cmdReader.GetString(7))
                    MaterialT.Add(AreaTextA)
                    q = q + 1
                Else

                    For A = 0 To MaterialT.Count - 1
                        If (MaterialT(A) = AreaTextA) Then
                            checkRquanty = True
                            quantityT1(A) = quantityT1(A) + (cAREA * cmdReader.GetString(7))
                            Exit For
                        End If
                    Next
                    If checkRquanty = False Then
                        quantityT1.Add(cAREA * cmdReader.GetString(7))
                        MaterialT.Add(AreaTextA)
                        q = q + 1
                    End If
                End If

                ' recarea must stay index-aligned with reccolor and recdesign. The recipe step
                ' later multiplies recarea(k) by the recipe found for recdesign(k) and
                ' reccolor(k).
                If ckDesign = False Then
                    ' The count check adds an area only when this row appended a new triple. If
                    ' the sheetdetails lookup failed, no triple was added and recarea stays
                    ' aligned with the triple lists.
                    If recarea.Count < reccolor.Count Then
                        recarea.Add(cAREA * cmdReader.GetString(7))
                    End If
                Else
                    ' matchIndex is set by the search above only when ckDesign becomes True, so
                    ' here it points at the matching triple.
                    recarea(matchIndex) = recarea(matchIndex) + (cAREA * cmdReader.GetString(7))
                End If
                ' Visual Basic converts the column 7 text to a number when it is multiplied by
                ' cAREA, here and in the other products of this loop.
                tTotal = tTotal + (cAREA * cmdReader.GetString(7))

                ' If column 8 cannot be read or converted, the Catch adds zero, so a bad value
                ' only skips this row's contribution.
                Try
                    quantityU = quantityU + cmdReader.GetString(8)
                    Quantity = Quantity + cmdReader.GetString(8)
                Catch ex As Exception
                    quantityU = quantityU + Decimal.Zero
                End Try

                area = area + cmdReader.GetString(7)
                con1.Close()
            End If
        End While
        Finally
            ' The Finally closes the reader and con1 even when a row throws. The exception is not
            ' caught here, so it still leaves the method before any block is written.
            cmdReader.Close()
            con1.Close()
        End Try

        Dim ckmaterial As New List(Of String)

        ' The distinct material list is read without a date filter. A block is therefore written
        ' for every material ever issued under this ID, even one with no issue in the date range.
        cmd = New MySqlCommand("select distinct(material) from issuedmaterial where id=@id ", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        cmdReader1 = cmd.ExecuteReader()
        While (cmdReader1.Read())
            ckmaterial.Add(cmdReader1.GetString(0))
        End While
        cmdReader1.Close()
        Dim tnt As Integer = i
        Dim AreaT As New List(Of String)
        Dim MaterialI As New List(Of String)
        Dim DesignV As New List(Of String)
        Dim QuantityV2 As New List(Of Decimal)
        For A = 0 To ckmaterial.Count - 1

            ' Each block restarts the column cursor at column 3. Every section writes its header
            ' on row i - 1, item names on row i and quantities on row i + 1, and advances ch by
            ' one per item.
            ch = 3
            i = i + 1
            xlWorkSheet.Cells(i, 1) = ckmaterial(A)
            i = i + 3

            Dim Req As String

            Dim tQuantityV As Decimal = 0
            Dim IssuedArea As New List(Of String)
            Dim IssuedQuantity As New List(Of Decimal)


            ' This reader stays open on con while each submaterial's rows are read through con1.
            cmd = New MySqlCommand("select distinct(submaterial) from issuedmaterial where material=@material and  id=@id order by challan", con)
            cmd.Parameters.AddWithValue("@material", ckmaterial(A))
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)

            cmdReader2 = cmd.ExecuteReader()

            While (cmdReader2.Read())
                Dim quantityV1 As Decimal = 0
                con1.Open()
                ' con1 is opened once per submaterial and closed in the Finally below.
                cmd = New MySqlCommand("select * from issuedmaterial where submaterial=@submaterial and material=@material and id=@id order by challan", con1)
                cmd.Parameters.AddWithValue("@submaterial", cmdReader2.GetString(0))
                cmd.Parameters.AddWithValue("@material", ckmaterial(A))
                cmd.Parameters.AddWithValue("@id", ComboBox1.Text)


                cmdReader5 = cmd.ExecuteReader()
                ' Any exception while reading is swallowed, so the sum stops at the failing row
                ' and that partial sum is still recorded below. The Finally closes the reader and
                ' con1 in every case.
                Try
                    While (cmdReader5.Read())
                        ' The date in column 4 is filtered in code with the same two
                        ' CheckGreaterMonth calls, and column 7 is summed for the rows that pass.
                        If ((CheckGreaterMonth(Datfrom.Text, cmdReader5.GetString(4)) And CheckGreaterMonth(cmdReader5.GetString(4), Datto.Text))) Then


                            quantityV1 = quantityV1 + cmdReader5.GetString(7)
                            tQuantityV += cmdReader5.GetString(7)
                        End If
                    End While
                Catch ex As Exception
                Finally
                    cmdReader5.Close()
                    con1.Close()
                End Try

                ' IssuedArea and IssuedQuantity stay parallel, with one entry per distinct
                ' submaterial. The quantity is zero when no row fell in the date range.
                IssuedArea.Add(cmdReader2.GetString(0))

                IssuedQuantity.Add(quantityV1)
            End While
            cmdReader2.Close()
            ' The received totals are the same in every block, since MaterialT and quantityT1 do
            ' not depend on the block's material.
            xlWorkSheet.Cells(i - 1, ch) = "Recieved.(Sq.Feet)"
            For B = 0 To MaterialT.Count - 1
                xlWorkSheet.Cells(i, ch) = MaterialT(B)
                xlWorkSheet.Cells(i + 1, ch) = quantityT1(B)
                ch = ch + 1
            Next
            ' Required quantities are computed only for the first block. AreaT, MaterialI,
            ' QuantityV2 and recarea live outside the loop, so later blocks pick their rows
            ' by matching AreaT against the block's material.
            If A = 0 Then
                Dim designQ0 As New List(Of String)

                Dim quantityT13 As New List(Of String)
                Dim materialQ0 As New List(Of String)
                Dim aReaz0 As New List(Of Decimal)
                Dim mats As New List(Of String)
                Dim submats As New List(Of String)
                Dim quantityT143 As New List(Of Decimal)
                tno = 0
                Dim desIn1 As String

                ' RadioButton1 picks the source of the requirement. When it is checked, the source
                ' is the issue orders in the date range. Otherwise it is the received triples
                ' collected in the first pass.
                If RadioButton1.Checked = True Then

                    ' The columns are used by position. Columns 0, 1 and 7 key the detail lookup,
                    ' 2 scales the area, 3 holds the unit letter, 6 is the size text for
                    ' calculateArea, and 8 is the date.
                    desIn1 = "select osno,tno,quantity,len,startbale,endbale,paymode,slipno,dat from issueorder where id=@id order by slipno"


                    cmd = New MySqlCommand(desIn1, con)
                    cmd.Parameters.AddWithValue("@id", ComboBox1.Text)


                    cmdReadery = cmd.ExecuteReader()

                    Dim designx As String
                    Dim mc As Integer = 13
                    Dim tcount As Integer = 0
                    Dim tquantityt As Integer = 0
                    Dim areaG As Double = 0

                    While (cmdReadery.Read())
                        If (CheckGreaterMonth(Datfrom.Text, cmdReadery.GetString(8)) And CheckGreaterMonth(cmdReadery.GetString(8), Datto.Text)) Then
                            tno = cmdReadery.GetString(1)
                            designx = cmdReadery.GetString(0)
                            con1.Open()

                            ' Each detail row appends one entry to each of quantityT13, designQ0
                            ' and materialQ0, taking quality, ph and wp in that order. It also
                            ' adds column 2 of the order times cAREA to aReaz0, so all four lists
                            ' stay parallel.
                            cmd = New MySqlCommand("select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno", con1)
                            cmd.Parameters.AddWithValue("@osno", cmdReadery.GetString(0))
                            cmd.Parameters.AddWithValue("@wf", tno)
                            cmd.Parameters.AddWithValue("@slipno", cmdReadery.GetString(7))

                            cmdReader2 = cmd.ExecuteReader()
                            While (cmdReader2.Read())
                                ' The unit letter in column 3 of the order row picks the unit name
                                ' passed to calculateArea together with column 6, once for every
                                ' detail row.
                                If (cmdReadery.GetValue(3) = "M") Then
                                    calculateArea(cmdReadery.GetString(6), "Meter")
                                ElseIf (cmdReadery.GetValue(3) = "F") Then
                                    calculateArea(cmdReadery.GetString(6), "Feet")
                                ElseIf (cmdReadery.GetValue(3) = "Y") Then
                                    calculateArea(cmdReadery.GetString(6), "Yard")
                                ElseIf (cmdReadery.GetValue(3) = "I") Then
                                    calculateArea(cmdReadery.GetString(6), "Inch")
                                ElseIf (cmdReadery.GetValue(3) = "P") Then
                                    calculateArea(cmdReadery.GetString(6), "Piece")
                                End If

                                areaG += cAREA * cmdReadery.GetDouble(2)
                                con2.Open()
                                cmd = New MySqlCommand("select quantity,material,submaterial from materialsetting2 where design=@design and color=@color", con2)
                                cmd.Parameters.AddWithValue("@design", cmdReader2.GetString(1))
                                cmd.Parameters.AddWithValue("@color", cmdReader2.GetString(2))


                                cmdReader7 = cmd.ExecuteReader()

                                While (cmdReader7.Read())
                                    mats.Add(cmdReader7.GetString(1))
                                    submats.Add(cmdReader7.GetString(2))
                                End While

                                cmdReader7.Close()

                                con2.Close()
                                quantityT13.Add(cmdReader2.GetString(0))

                                designQ0.Add(cmdReader2.GetString(1))
                                materialQ0.Add(cmdReader2.GetString(2))
                                aReaz0.Add(cmdReadery.GetString(2) * cAREA)
                            End While
                            cmdReader2.Close()

                            con1.Close()
                        End If
                    End While
                    Dim tmaterialx As New List(Of String)
                    cmdReadery.Close()
                    Dim materialD As New List(Of String)
                    Dim aReaD As New List(Of String)
                    Dim designD As New List(Of String)
                    Dim quantityT14 As Decimal = 0
                    Dim ckDesignD As Boolean = False
                    ' The first occurrence of each (designQ0, materialQ0, quantityT13) combination
                    ' adds one entry. Its QuantityV2 value is the sum of aReaz0 over all rows with
                    ' that combination. For example, areas 12 and 8 for one combination and 5 for
                    ' another give 20 and 5. materialD takes the designQ0 value, designD takes the
                    ' materialQ0 value and aReaD takes the quantityT13 value.
                    For R = 0 To designQ0.Count - 1

                        If R = 0 Then

                            materialD.Add(designQ0(R))
                            aReaD.Add(quantityT13(R))
                            designD.Add(materialQ0(R))

                            For p = 0 To aReaz0.Count - 1

                                If ((designQ0(R) = designQ0(p)) And (materialQ0(R) = materialQ0(p)) And (quantityT13(R) = quantityT13(p))) Then

                                    quantityT14 = quantityT14 + aReaz0(p)
                                End If
                            Next
                            QuantityV2.Add(quantityT14)

                        Else
                            ' An earlier entry with the same combination sets ckDesignD. This row
                            ' then adds nothing, because its area was already summed when the
                            ' combination first appeared.
                            For p = 0 To materialD.Count - 1
                                If ((materialD(p) = designQ0(R)) And (designD(p) = materialQ0(R)) And (aReaD(p) = quantityT13(R))) Then
                                    ckDesignD = True
                                End If
                            Next
                            If ckDesignD = False Then
                                For p = 0 To aReaz0.Count - 1
                                    If ((designQ0(R) = designQ0(p)) And (materialQ0(R) = materialQ0(p)) And (quantityT13(R) = quantityT13(p))) Then
                                        quantityT14 = quantityT14 + aReaz0(p)
                                    End If

                                Next
                                materialD.Add(designQ0(R))
                                aReaD.Add(quantityT13(R))
                                designD.Add(materialQ0(R))
                                QuantityV2.Add(quantityT14)
                            End If
                        End If
                        ckDesignD = False
                        ' Assigning Nothing to a Decimal sets it to zero, so each row starts a
                        ' fresh sum. ckDesignD is reset for the same reason.
                        quantityT14 = Nothing
                    Next
                    Dim ckmaterialB As Boolean = False
                    Dim quantityJ21 As New List(Of Decimal)
                    ' The recipe lists are emptied here, so only the materialsetting rows read
                    ' below reach the requirement totals.
                    mats.Clear()
                    submats.Clear()
                    quantityT143.Clear()
                    AreaT.Clear()
                    MaterialI.Clear()
                    quantityJ21.Clear()
                    mats.Clear()
                    submats.Clear()
                    quantityT143.Clear()

                    ' For each grouped entry, every recipe row for its design and color adds its
                    ' quantity times the grouped area, keyed by material and submaterial. For
                    ' example, a recipe quantity of 0.25 against an area of 40 adds 10. materialD
                    ' is passed as the design and designD as the color.
                    For M = 0 To materialD.Count - 1
                        con3.Open()
                        Dim QuantityTx As Decimal = 0

                        cmd = New MySqlCommand("select quantity,material,submaterial from materialsetting where design=@design and color=@color ", con3)
                        cmd.Parameters.AddWithValue("@design", materialD(M))
                        cmd.Parameters.AddWithValue("@color", designD(M))
                        cmdReader8 = cmd.ExecuteReader()
                        While (cmdReader8.Read())
                            mats.Add(cmdReader8.GetString(1))

                            submats.Add(cmdReader8.GetString(2))
                            quantityT143.Add(cmdReader8.GetString(0) * QuantityV2(M))

                        End While
                        cmdReader8.Close()
                        con3.Close()


                    Next
                    ' QuantityV2 is emptied and refilled below with one total per (material,
                    ' submaterial) pair. These totals are aligned with AreaT and MaterialI, which
                    ' is what the required section reads.
                    QuantityV2.Clear()
                    Dim quantityJK As Decimal = 0
                    ' The first occurrence of each (mats, submats) pair adds one
                    ' entry with the sum over all rows of that pair. Example: 7.5 and 2.5 for
                    ' the same pair give 10.
                    For R = 0 To mats.Count - 1

                        Dim QuantityTx As Decimal = 0
                        QuantityTx = Nothing
                        ckDesignD = False
                        If R = 0 Then
                            AreaT.Add(mats(R))
                            MaterialI.Add(submats(R))
                            For a1 = 0 To mats.Count - 1
                                Dim tAreaJ As String = mats(a1)
                                Dim tmaterialJ As String = submats(a1)
                                Dim desinQ As String = mats(R)
                                Dim Submaterials As String = submats(R)
                                quantityJK = quantityT143(a1)
                                If ((mats(R) = mats(a1)) And (submats(R) = submats(a1))) Then
                                    QuantityTx = QuantityTx + quantityT143(a1)
                                End If
                            Next
                            QuantityV2.Add(QuantityTx)
                            QuantityTx = Nothing
                        Else
                            QuantityTx = Nothing
                            ' An earlier entry in AreaT and MaterialI with the same pair marks
                            ' this row as already summed, so the row is skipped.
                            For a1 = 0 To AreaT.Count - 1
                                If ((AreaT(a1) = mats(R)) And (MaterialI(a1) = submats(R))) Then
                                    ckDesignD = True
                                End If
                            Next
                            If ckDesignD = False Then
                                For a1 = 0 To mats.Count - 1
                                    Dim tAreaJ As String = mats(a1)
                                    Dim tmaterialJ As String = submats(a1)
                                    Dim desinQ As String = mats(R)
                                    Dim Submaterials As String = submats(R)
                                    quantityJK = quantityT143(a1)
                                    If ((mats(R) = mats(a1)) And (submats(R) = submats(a1))) Then
                                        QuantityTx = QuantityTx + quantityT143(a1)
                                    End If
                                Next
                                AreaT.Add(mats(R))
                                MaterialI.Add(submats(R))

                                QuantityV2.Add(QuantityTx)
                            End If
                        End If
                        ckmaterialB = False
                        QuantityTx = Nothing
                        ckDesignD = False
                    Next


                Else
                    ' This is the same recipe step, but on the received triples scaled by
                    ' recarea(k).
                    For k = 0 To recdesign.Count - 1


                        ' There is one recipe lookup per received triple, and con3 is opened and
                        ' closed around each lookup. For example, a triple with a recarea of 40
                        ' and a recipe quantity of 0.5 adds 20 to that recipe's pair.
                        con3.Open()
                        Dim quantityJ2 As Decimal = 0
                        cmd = New MySqlCommand("select quantity,material,submaterial from materialsetting where design=@design and color=@color ", con3)
                        cmd.Parameters.AddWithValue("@design", recdesign(k))
                        cmd.Parameters.AddWithValue("@color", reccolor(k))
                        cmdReader8 = cmd.ExecuteReader()
                        While (cmdReader8.Read())
                            mats.Add(cmdReader8.GetString(1))
                            submats.Add(cmdReader8.GetString(2))
                            quantityT143.Add(cmdReader8.GetString(0) * recarea(k))

                        End While

                        cmdReader8.Close()
                        con3.Close()
                    Next
                    ' recarea is cleared and reused for per-pair totals aligned with AreaT
                    ' and MaterialI, so it no longer holds received areas.
                    recarea.Clear()
                    Dim quantityJK As Decimal = 0
                    Dim ckmaterialA As Boolean = False
                    ' Pairs are merged the same way as in the other branch. Here the totals go to
                    ' recarea, which then stays aligned with AreaT and MaterialI.
                    For R = 0 To mats.Count - 1


                        Dim QuantityTx As Decimal = 0

                        QuantityTx = Nothing
                        ckmaterialA = False

                        If R = 0 Then
                            AreaT.Add(mats(R))
                            MaterialI.Add(submats(R))
                            For a1 = 0 To mats.Count - 1
                                Dim tAreaJ As String = mats(a1)
                                Dim tmaterialJ As String = submats(a1)
                                Dim desinQ As String = mats(R)
                                Dim Submaterials As String = submats(R)

                                quantityJK = quantityT143(a1)

                                If ((mats(R) = mats(a1)) And (submats(R) = submats(a1))) Then
                                    QuantityTx = QuantityTx + quantityT143(a1)
                                End If
                            Next
                            recarea.Add(QuantityTx)
                            QuantityTx = Nothing
                        Else
                            QuantityTx = Nothing
                            For a1 = 0 To AreaT.Count - 1

                                If ((AreaT(a1) = mats(R)) And (MaterialI(a1) = submats(R))) Then
                                    ckmaterialA = True
                                End If

                            Next

                            If ckmaterialA = False Then


                                For a1 = 0 To mats.Count - 1
                                    Dim tAreaJ As String = mats(a1)
                                    Dim tmaterialJ As String = submats(a1)
                                    Dim desinQ As String = mats(R)
                                    Dim Submaterials As String = submats(R)


                                    quantityJK = quantityT143(a1)


                                    If ((mats(R) = mats(a1)) And (submats(R) = submats(a1))) Then
                                        QuantityTx = QuantityTx + quantityT143(a1)

                                    End If

                                Next

                                AreaT.Add(mats(R))


                                MaterialI.Add(submats(R))
                                recarea.Add(QuantityTx)


                            End If

                        End If
                        QuantityTx = Nothing
                        ckmaterialA = False
                    Next

                End If

            End If
            Dim tA As Decimal = 0
            Dim tG As Decimal = 0
            Dim tQ As Decimal = 0
            Dim tM As Decimal = 0
            Dim tS As Decimal = 0
            Dim issude1a As Decimal = 0

            Dim czz As Integer = 0
            ' Only AreaT entries equal to this block's material are written, so each block shows
            ' the submaterials of its own material. czz makes sure the "Required." header is
            ' written once, and only when at least one entry matches.
            For G = 0 To AreaT.Count - 1

                If AreaT(G) = ckmaterial(A) Then
                    If (czz = 0) Then
                        xlWorkSheet.Cells(i - 1, ch) = "Required."
                        czz = czz + 1
                    End If
                    xlWorkSheet.Cells(i, ch) = " " & MaterialI(G)
                    DesignnQ.Add(MaterialI(G))
                    ' The value is formatted to two decimals before it is stored, so rounding
                    ' happens before the balance. For example, 3.456 becomes 3.46, and 3.46 is
                    ' what quantityQ holds and what the balance subtracts from.
                    If (RadioButton1.Checked = True) Then
                        quantityQ.Add(Format(QuantityV2(G), "0.00"))
                        xlWorkSheet.Cells(i + 1, ch) = Format(QuantityV2(G), "0.00")
                        tA = tA + Format(QuantityV2(G), "0.00")
                    Else
                        quantityQ.Add(Format(recarea(G), "0.00"))
                        xlWorkSheet.Cells(i + 1, ch) = Format(recarea(G), "0.00")
                        tA = tA + Format(recarea(G), "0.00")
                        If AreaT(G) = "SOOT" Or AreaT(G) = "Soot" Or AreaT(G) = "THURRY" Or AreaT(G) = "Tharri" Then
                            tM = Format(recarea(G), "0.00")
                        End If
                    End If
                    ch = ch + 1
                End If
            Next
            ' The "Issued." header is written even when no submaterial was issued for this
            ' material.
            xlWorkSheet.Cells(i - 1, ch) = "Issued."
            For B = 0 To IssuedArea.Count - 1
                xlWorkSheet.Cells(i, ch) = " " & IssuedArea(B)
                xlWorkSheet.Cells(i + 1, ch) = IssuedQuantity(B)
                ch = ch + 1
            Next
            czz = 0
            ' For items whose names match, the balance is required minus issued. This branch only
            ' decides which list drives the order of the columns. For example, required 10.00 and
            ' issued 7.5 give 2.50.
            If DesignnQ.Count > IssuedArea.Count Then
                For P = 0 To DesignnQ.Count - 1
                    Dim ckmaterialS As Boolean = False
                    For O = 0 To IssuedArea.Count - 1

                        If DesignnQ(P) = IssuedArea(O) Then
                            ckmaterialS = True
                            If (czz = 0) Then
                                xlWorkSheet.Cells(i - 1, ch) = "Balance"
                                czz = czz + 1
                            End If
                            xlWorkSheet.Cells(i, ch) = " " & DesignnQ(P)
                            Dim balance As Decimal = quantityQ(P) - IssuedQuantity(O)
                            xlWorkSheet.Cells(i + 1, ch) = Format(balance, "0.00")
                            ch = ch + 1
                        End If
                    Next
                    ' A required item with no issue gets its name and its required quantity
                    ' as the balance.
                    If ckmaterialS = False Then
                        If (czz = 0) Then
                            xlWorkSheet.Cells(i - 1, ch) = "Balance"
                            czz = czz + 1
                        End If
                        xlWorkSheet.Cells(i, ch) = " " & DesignnQ(P)
                        Dim balance As Decimal = quantityQ(P)
                        xlWorkSheet.Cells(i + 1, ch) = Format(balance, "0.00")
                        ch = ch + 1
                    End If
                Next
                ' Issued items with no requirement are appended after the required ones, with the
                ' issued quantity written as text with a leading minus sign.
                For O = 0 To IssuedArea.Count - 1
                    If Not DesignnQ.Contains(IssuedArea(O)) Then
                        xlWorkSheet.Cells(i, ch) = " " & IssuedArea(O)
                        xlWorkSheet.Cells(i + 1, ch) = "-" & IssuedQuantity(O)
                        ch = ch + 1
                    End If
                Next
            Else
                ' In this branch required items with no issue are listed after the issued
                ' items. An issued item with no requirement shows its issued quantity with a
                ' leading minus sign.
                For N = 0 To IssuedArea.Count - 1
                    Dim ckmaterialS As Boolean = False
                    For P = 0 To DesignnQ.Count - 1

                        If DesignnQ(P) = IssuedArea(N) Then
                            ckmaterialS = True
                            If (czz = 0) Then
                                xlWorkSheet.Cells(i - 1, ch) = "Balance"
                                czz = czz + 1
                            End If
                            xlWorkSheet.Cells(i, ch) = " " & DesignnQ(P)
                            Dim balance As Decimal = quantityQ(P) - IssuedQuantity(N)
                            xlWorkSheet.Cells(i + 1, ch) = Format(balance, "0.00")
                            ch = ch + 1
                        End If
                    Next

                    If ckmaterialS = False Then

                        If (czz = 0) Then
                            xlWorkSheet.Cells(i - 1, ch) = "Balance"
                            czz = czz + 1
                        End If
                        xlWorkSheet.Cells(i, ch) = " " & IssuedArea(N)


                        xlWorkSheet.Cells(i + 1, ch) = "-" & IssuedQuantity(N)

                        ch = ch + 1
                    End If
                Next
                ' Required items with no issued entry show their required quantity, rounded to two
                ' decimals.
                For P = 0 To DesignnQ.Count - 1
                    If Not IssuedArea.Contains(DesignnQ(P)) Then
                        xlWorkSheet.Cells(i, ch) = " " & DesignnQ(P)
                        xlWorkSheet.Cells(i + 1, ch) = Format(quantityQ(P), "0.00")
                        ch = ch + 1
                    End If
                Next
            End If

            ' Emptying these lists keeps the next block's balance from matching against this
            ' block's requirements.
            quantityQ.Clear()
            DesignnQ.Clear()

            ' The extra two rows leave a gap between blocks, as the row trace at the declaration
            ' of i shows.
            i = i + 2
        Next

        xlapp.Application.Visible = True


        Try
            ' The copy goes to the XL_Report folder under Common Files. Its name is a leading
            ' space, then "ordertally-", then slip, then the current time as d_M_yyyy H_m_s
            ' without zero padding. A failed save is swallowed, so the report stays open and
            ' unsaved with no message.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ ordertally-" & slip & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))

        Catch ex As Exception
        End Try

        ' Nothing here closes the workbook or quits Excel, so the report stays open on screen
        ' after the method returns.
        releaseObject(xlapp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Sub
End Class
