' Builds a material requirement report for the order number and issue-to id typed into the form.
' LoadSlipData_byosno reads the distinct tno values for that pair from issueorder. For each tno it
' collects quantity, quality, design, color, size and area into form-level lists that share one
' index per tno, then writes one ListView1 row per tno. It then calls Calculate, which reads
' ListView1 back and lists each item's material settings in ListView2. Calculate then adds one
' ListView4 row per distinct material and submaterial, showing required, materials, issued and
' credited quantities. Every query uses the shared connection con, so it must be open before
' either method runs.
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

#Region "GLOBAL DECLARATION"

#End Region

#Region "LOADSLIP DATA BYOSNO"
    ''' <summary>
    ''' Fills the per-tno lists and ListView1, then chains into Calculate. Clearing all three list
    ''' views first means a reload never mixes rows from an earlier order.
    ''' </summary>
    Public Function LoadSlipData_byosno() As Boolean
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()
        Dim cmd As MySqlCommand
        Dim k As Integer = 0
        Dim unit As String
        Dim reader As MySqlDataReader
        Dim sql As String
        ' The tno values read here fix the order of every list below, because each later list is
        ' built in the same order of tno_list.
        sql = "select distinct(tno) from issueorder where id=@id and osno=@osno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        cmd.Parameters.AddWithValue("@osno", txtordno.Text)
        reader = cmd.ExecuteReader
        ' The lists are form-level and filled only by appending, so they are cleared before
        ' refilling to keep index n pointing at the same tno in each of them.
        tno_list.Clear()
        isu_qnty.Clear()
        quality_list.Clear()
        design_list.Clear()
        size_list.Clear()
        color_list.Clear()
        area_list.Clear()
        While reader.Read
            tno_list.Add(reader.GetValue(0))
        End While
        reader.Close()
        For j As Integer = 0 To tno_list.Count - 1
            sql = "select quantity from issueorder where tno=@tno and id=@id and osno=@osno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@tno", tno_list(j))
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            cmd.Parameters.AddWithValue("@osno", txtordno.Text)
            reader = cmd.ExecuteReader
            ' The quantity is summed over all issueorder rows for this tno. q is an Integer, so
            ' each running sum is converted to a whole number; rows of 2 and 3 give 5.
            Dim q As Integer = 0
            While reader.Read
                q = q + reader.GetString(0)
            End While
            reader.Close()
            isu_qnty.Add(q)
        Next

        For j As Integer = 0 To tno_list.Count - 1
            sql = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", txtordno.Text)
            cmd.Parameters.AddWithValue("@tno", tno_list(j))
            reader = cmd.ExecuteReader
            While reader.Read
                quality_list.Add(reader.GetValue(0))
                design_list.Add(reader.GetValue(1))
                color_list.Add(reader.GetValue(2))
                ' Only the first sheetdetails row per tno is kept; a tno without one gets blank
                ' details below, so each list gets one entry per tno, in tno_list order.
                Exit While
            End While
            reader.Close()
            If quality_list.Count = j Then
                quality_list.Add("")
                design_list.Add("")
                color_list.Add("")
            End If
            ' The size comes from the first issueorder row's paymode for this tno. Each tno came
            ' from the same issueorder filter, so a row exists and size_list keeps one entry per
            ' tno.
            sql = "select paymode from issueorder where osno=@osno and tno=@tno and id=@id"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", txtordno.Text)
            cmd.Parameters.AddWithValue("@tno", tno_list(j))
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            reader = cmd.ExecuteReader
            While reader.Read
                size_list.Add(reader.GetString(0))
                Exit While
            End While
            reader.Close()
        Next
        unit = ""
        ' The unit code is read only for the first tno and then used for every size. This needs
        ' tno_list to hold at least one entry.
        sql = "select len from issueorder where osno=@osno and tno=@tno and id=@id"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtordno.Text)
        cmd.Parameters.AddWithValue("@tno", tno_list(0))
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        reader = cmd.ExecuteReader
        reader.Read()
        unit = reader.GetValue(0)
        reader.Close()
        calc_siz_list.Clear()
        For j As Integer = 0 To size_list.Count - 1
            calc_siz_list.Add(size_list(j))
            If unit = "M" Then
                calculateArea(size_list(j), "Meter")
            ElseIf unit = "F" Then
                calculateArea(size_list(j), "Feet")
            ElseIf unit = "Y" Then
                calculateArea(size_list(j), "Yard")
            ElseIf unit = "I" Then
                calculateArea(size_list(j), "Inch")

            ElseIf unit = "P" Then
                calculateArea(size_list(j), "Piece")
            End If
            ' cAREA is read right after each calculateArea call, so this line relies on that call
            ' leaving its result in cAREA.
            area_list.Add(cAREA)
        Next

        ' The columns are quality, design, color, size, total area and quantity. Total area is
        ' area times quantity, so an area of 6 with quantity 4 shows 24. An exception on one row
        ' is swallowed and the loop moves on to the next tno.
        For n As Integer = 0 To tno_list.Count - 1
            Try
                ListView1.Items.Add(quality_list(n))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(n))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(n))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(n))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(CDbl(area_list(n) * isu_qnty(n)))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty(n))
            Catch ex As Exception
            End Try
        Next
        ' Calculate works only from what is now in ListView1, so it has to run after the rows
        ' above are added.
        Calculate()
    End Function

    ''' <summary>
    ''' First pass: for each ListView1 row, lists the matching material settings in ListView2 and
    ''' gathers the distinct material and submaterial keys. Second pass: for each key, totals the
    ''' required amounts from ListView2 and adds one summary row to ListView4.
    ''' </summary>
    Function Calculate() As Boolean
        Dim requiredTotal As Decimal = 0
        ListView2.Items.Clear()
        Dim list As New List(Of String)
        list.Clear()
        Dim exists As Boolean = False
        Dim count As Integer = 0
        Dim x As Integer = 0
        Dim tempArea As Decimal = 0
        Dim reader As MySqlDataReader
        Dim command1 As New MySqlCommand
        Dim flag As Boolean = False
        Dim str As String
        For i As Integer = 0 To ListView1.Items.Count - 1
            ' tempArea is reset for each item and then takes that item's total area from column 4.
            tempArea = "0"
            flag = False
            ' A light blue header row repeats the item's quality, design, color and area above its
            ' material lines.
            ListView2.Items.Add(ListView1.Items(i).SubItems.Item(0).Text)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems.Item(1).Text)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems.Item(2).Text)
            tempArea = ListView1.Items(i).SubItems.Item(4).Text
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(tempArea, "0.00"))
            ' RadioButton1 chooses between materialsetting and materialsetting2. chkcolr adds
            ' color to the match, so with it unchecked every color of a quality and design shares
            ' its settings.
            If RadioButton1.Checked = True Then
                If chkcolr.Checked = True Then
                    str = "select * from materialsetting where quality=@quality and design=@design and color=@color"
                Else
                    str = "select * from materialsetting where quality=@quality and design=@design"
                End If
            Else
                If chkcolr.Checked = True Then
                    str = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                Else
                    str = "select * from materialsetting2 where quality=@quality and design=@design"
                End If
            End If
            command1 = New MySqlCommand(str, con)
            command1.Parameters.AddWithValue("@quality", ListView1.Items(i).Text)
            command1.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems.Item(1).Text)
            ' @color is bound on every pass, even when the chosen query has no color filter.
            command1.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems.Item(2).Text)
            reader = command1.ExecuteReader
            While reader.Read()
                flag = True
                ListView2.Items.Add(reader.GetValue(2))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(reader.GetValue(3))
                ' The required amount is setting columns 4 and 8 added, times the item's total
                ' area. Values of 0.5 and 0.1 with an area of 20 give 12.000.
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format((reader.GetValue(4) + reader.GetValue(8)) * ListView1.Items(i).SubItems.Item(4).Text, "0.000"))
                exists = False
                ' Builds the distinct keys, material and submaterial joined by vbNullChar, in
                ' first-seen order; count only marks the first insert.
                If count = 0 Then
                    list.Add(reader.GetString(2) + vbNullChar + reader.GetString(3))
                    count = count + 1
                Else
                    For k As Integer = 0 To list.Count - 1
                        If list(k) = reader.GetString(2) + vbNullChar + reader.GetString(3) Then
                            exists = True
                            Exit For
                        End If
                    Next
                    If exists = False Then
                        list.Add(reader.GetString(2) + vbNullChar + reader.GetString(3))
                    End If
                End If
            End While
            reader.Close()
            ' A dashed row closes each item's group of lines in ListView2.
            ListView2.Items.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
        Next
        Dim i1 As Integer = 0
        Dim j As Integer = 0
        Dim v As Integer = 0
        count = 0
        Dim materialType, subMaterialType As String
        ' Each key is handled once, even when several items use the same material and submaterial.
        For v = 0 To list.Count - 1
            ' The key is split at its vbNullChar into material and submaterial.
            For j = 1 To list(v).Length
                If Mid(list(v), j, 1) = vbNullChar Then
                    materialType = Mid(list(v), 1, j - 1)
                    subMaterialType = Mid(list(v), j + 1)
                    GoTo ff
                End If
            Next
ff:
            ' Every ListView2 row is checked, so a key's total sums column 2 of all matching
            ' material lines across all items.
            For i1 = 0 To ListView2.Items.Count - 1
                If materialType = ListView2.Items(i1).SubItems.Item(0).Text And subMaterialType = ListView2.Items(i1).SubItems.Item(1).Text Then
                    requiredTotal = requiredTotal + CDbl(ListView2.Items(i1).SubItems.Item(2).Text)
                End If
            Next
            tempArea = "0"
            tempArea = requiredTotal
            ' The light green total row holds the label in column 0 and the summed amount in
            ' column 1.
            ListView2.Items.Add("TOTAL  " + materialType + " " + subMaterialType)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightGreen
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(tempArea, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")

            Dim issuedQuantity, creditQuantity As Decimal
            issuedQuantity = 0
            creditQuantity = 0
            Try
                issuedQuantity = 0
                ' A real order number (neither empty nor "-") and a slip number give the same
                ' query, filtered by slip and id. With only an issue-to id, the query sums across
                ' all slips.
                If txtordno.Text <> "-" And txtordno.Text <> "" Then
                    str = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno =@slipno and id=@id"
                ElseIf txtslipno.Text <> "" Then
                    str = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno =@slipno and id=@id"
                ElseIf txtissueto.Text <> "" Then
                    str = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and id=@id"
                End If
                command1 = New MySqlCommand(str, con)
                command1.Parameters.AddWithValue("@material", materialType)
                command1.Parameters.AddWithValue("@submaterial", subMaterialType)
                command1.Parameters.AddWithValue("@slipno", txtslipno.Text)
                command1.Parameters.AddWithValue("@id", txtissueto.Text)
                reader = command1.ExecuteReader
                While reader.Read
                    ' Quantities are summed as text converted to Double. If the query or a
                    ' conversion throws, the error is swallowed and the value stays at the sum
                    ' reached so far.
                    issuedQuantity = issuedQuantity + CDbl(reader.GetString(0))
                End While
                reader.Close()
                issuedQuantity = Format(issuedQuantity, "0.00")
            Catch ex As Exception
            End Try

            Try
                ' The credit lookup follows the same three cases, but matches the slip number text
                ' against the challan column.
                If txtordno.Text <> "-" And txtordno.Text <> "" Then
                    str = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and id=@id and challan =@challan"
                ElseIf txtslipno.Text <> "" Then
                    str = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan =@challan and id=@id"
                ElseIf txtissueto.Text <> "" Then
                    str = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and id=@id"
                End If
                command1 = New MySqlCommand(str, con)
                command1.Parameters.AddWithValue("@material", materialType)
                command1.Parameters.AddWithValue("@submaterial", subMaterialType)
                command1.Parameters.AddWithValue("@challan", txtslipno.Text)
                command1.Parameters.AddWithValue("@id", txtissueto.Text)
                reader = command1.ExecuteReader
                While reader.Read
                    creditQuantity = creditQuantity + CDbl(reader.GetString(0))
                End While
                reader.Close()
                creditQuantity = Format(creditQuantity, "0.00")
            Catch ex As Exception
            End Try
            Dim holdQ As Decimal = 0
            Dim cmd As New MySqlCommand
            Dim r As MySqlDataReader
            Try

                ' Because of DISTINCT, equal quantity values are counted once: rows of 5, 5 and 3
                ' give 8.
                str = "select distinct(quantity) from materials where material=@material  and submaterial=@submaterial"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@material", materialType)
                cmd.Parameters.AddWithValue("@submaterial", subMaterialType)
                r = cmd.ExecuteReader

                While r.Read
                    holdQ = holdQ + CDbl(r.GetString(0))
                End While
                r.Close()
            Catch ex As Exception
                If r IsNot Nothing Then r.Close()
            End Try

            ' Both branches add the same six columns: material, submaterial, required, materials
            ' quantity, issued and credited.
            If ListView4.Items.Count = 0 Then
                ListView4.Items.Add(materialType)
                ListView4.Items.Item(0).SubItems.Add(subMaterialType)
                ListView4.Items.Item(0).SubItems.Add(Format(tempArea, ("0.00")))
                ListView4.Items.Item(0).SubItems.Add(Format(holdQ, ("0.00")))
                ListView4.Items.Item(0).SubItems.Add(Format(issuedQuantity, ("0.00")))
                ListView4.Items.Item(0).SubItems.Add(Format(creditQuantity, ("0.00"))) 'creditQuantity
            Else
                ListView4.Items.Add(materialType)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(subMaterialType)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(tempArea, ("0.00")))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(holdQ, ("0.00")))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(issuedQuantity, ("0.00")))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(creditQuantity, ("0.00")))
            End If
            ' requiredTotal is cleared here because the matching loop adds to it, and the next key
            ' must start from zero.
            requiredTotal = 0
        Next
    End Function
#End Region
End Class
