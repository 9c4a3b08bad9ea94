' Builds a material requirement view and an issue history for the slip number and recipient
' entered on the form, running every query on the shared connection con. Calculateshade walks the
' requested items in ListView1 and writes a detail block per item into ListView2. It then totals
' each distinct material, submaterial and remark, and appends summary rows to ListView2 and
' ListView4 with issued, credited and rate figures. by_slpno lists the slip's issued and credited
' rows in ListView3. show_mat_req clears all four lists, calls LoadSlipData and by_slpno, then
' rewrites column 3 of whatever ListView4 holds. The key handlers chain focus between inputs, and
' add_List queues an entry in ListView1save and records a new material pair.
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

    Public Function Calculateshade() As Boolean
        ListView2.Items.Clear()

        Dim totalqnty As Decimal = 0
        Dim ListMaterial As New List(Of String)
        Dim ListRemarks As New List(Of String)
        Dim shdRmrks As New List(Of String)
        ListMaterial.Clear()

        Dim found As Boolean = False
        Dim cnt As Integer = 0
        Dim cnt3 As Integer = 0

        Dim total As Decimal = 0
        Dim cmd As New MySqlCommand
        Dim exist As Boolean = False

        ' Each ListView1 row gives one block in ListView2: a light blue header (quality, design,
        ' color, quantity), one detail row per matching setting, then a dashed separator row.
        For i As Integer = 0 To ListView1.Items.Count - 1
            total = "0"
            exist = False

            ListView2.Items.Add(ListView1.Items(i).SubItems(0).Text)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(1).Text)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(2).Text)
            ' SubItems(4) holds the item quantity, and its text is converted implicitly, so
            ' non-numeric text throws out of the method.
            total = ListView1.Items(i).SubItems(4).Text
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(total, "0.00"))

            Dim query As String
            ' RadioButton1 picks which settings table is read, and chkcolr adds the color filter;
            ' @color is added at the parameter step only under the same check, so the SQL and its
            ' parameters stay in step.
            If RadioButton1.Checked = True Then
                If chkcolr.Checked = True Then
                    query = "select * from materialsetting where quality=@quality and design=@design and color=@color"
                Else
                    query = "select * from materialsetting where quality=@quality and design=@design"
                End If
            Else
                If chkcolr.Checked = True Then
                    query = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                Else
                    query = "select * from materialsetting2 where quality=@quality and design=@design"
                End If
            End If

            cmd = New MySqlCommand(query, con)
            ' The item's own text is matched as quality, SubItems(1) as design and SubItems(2) as
            ' color.
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(i).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(1).Text)
            If chkcolr.Checked = True Then cmd.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(2).Text)
            Using reader As MySqlDataReader = cmd.ExecuteReader
            While reader.Read
                exist = True
                ' Detail columns are material (column 2), submaterial (column 3), required
                ' quantity, a blank, and the remark (column 7). The required quantity is the
                ' per-unit value in column 4 times the item quantity, so 0.25 with a quantity of
                ' 40 shows "10.000".
                ListView2.Items.Add(reader.GetValue(2))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(reader.GetValue(3))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(reader.GetValue(4) * ListView1.Items(i).SubItems(4).Text, "0.000"))


                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(reader.GetString(7))

                ' cnt is zero only until the first key is stored; after that every new row goes
                ' through the duplicate scan below.
                found = False
                If cnt = 0 Then
                    ' A key is material and submaterial joined by vbNullChar. shdRmrks holds the shade
                    ' remark at the same index, so the two lists must always be added to together.
                    ' A pair counts as a duplicate only when key and remark both match, so one
                    ' material in two shades gives two totals.
                    ListMaterial.Add(reader.GetString(2) & vbNullChar & reader.GetString(3))
                    shdRmrks.Add(reader.GetString(7))
                    cnt = cnt + 1
                Else
                    found = False
                    For cnt3 = 0 To ListMaterial.Count - 1
                        If ListMaterial.Item(cnt3) = reader.GetString(2) + vbNullChar + reader.GetString(3) Then
                            If shdRmrks.Item(cnt3) = reader.GetString(7) Then
                                found = True
                                Exit For
                            End If
                        End If
                    Next
                    If found = False Then
                        ListMaterial.Add(reader.GetString(2) & vbNullChar & reader.GetString(3))
                        shdRmrks.Add(reader.GetString(7))
                    End If
                    found = False
                End If
            End While


            reader.Close()
            End Using
            ListView2.Items.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")

        Next

        Dim counter As Integer = 0
        Dim remarks As String

        Dim j As Integer = 0
        cnt = 0


        ' Second pass: one summary per distinct key, summed from the detail rows already written
        ' to ListView2.
        For j = 0 To ListMaterial.Count - 1
            Dim pos As Integer
            Dim len As Integer
            Dim Material As String
            Dim subMaterial As String

            pos = 1
            len = ListMaterial.Item(j).Length
            ' Mid is 1-based, and the split happens at the vbNullChar in the key. Material is
            ' everything before it and subMaterial everything after.
            While pos <= len

                ' Example: for key "Cotton" & vbNullChar & "Red" (length 10) the null is at pos 7,
                ' so Material is Mid(key, 1, 6) = "Cotton" and subMaterial is Mid(key, 8) = "Red".
                If Mid(ListMaterial.Item(j), pos, 1) = vbNullChar Then
                    Material = Mid(ListMaterial.Item(j), 1, pos - 1)
                    subMaterial = Mid(ListMaterial.Item(j), pos + 1)
                    remarks = shdRmrks.Item(j)
                    Exit While
                End If

                pos = pos + 1
            End While

            ' Every ListView2 row is scanned, including totals added by earlier keys. Header and
            ' TOTAL rows have fewer than five columns, so SubItems(4) throws and the empty Catch
            ' skips them; only detail rows can match.
            For counter = 0 To ListView2.Items.Count - 1

                Try
                    If (Material = ListView2.Items(counter).SubItems(0).Text And subMaterial = ListView2.Items(counter).SubItems(1).Text And remarks = ListView2.Items(counter).SubItems(4).Text) Then
                        ' Quantities are summed from the "0.000" text written earlier, so each one
                        ' is already rounded to three decimals.
                        totalqnty = totalqnty + CType(ListView2.Items(counter).SubItems(2).Text, Double)
                    End If

                Catch ex As Exception
                End Try

            Next

            total = "0"
            total = totalqnty

            ' The TOTAL row puts the summed quantity in column 1 and the remark in column 2, not
            ' under the detail columns.
            ListView2.Items.Add("TOTAL  " & Material & " " & subMaterial)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightGreen
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(total, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(remarks)

            ' All three figures restart at zero for each key and stay zero when their query fails.
            Dim issued As Decimal = 0
            Dim credited As Decimal = 0
            Dim rate As Decimal = 0
            Try
                issued = 0
                credited = 0
                rate = 0
                Dim query5 As String
                ' With a slip number the issued sum covers that slip only; without one it covers
                ' every slip for the recipient id in txtissueto.
                If Not txtslipno.Text = "" Then

                    query5 = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and slipno =@slipno and id=@id"
                Else
                    query5 = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and id=@id"
                End If


                cmd = New MySqlCommand(query5, con)
                cmd.Parameters.AddWithValue("@material", Material)
                cmd.Parameters.AddWithValue("@submaterial", subMaterial)
                cmd.Parameters.AddWithValue("@remarks", remarks)
                If Not txtslipno.Text = "" Then cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                Dim reader As MySqlDataReader = cmd.ExecuteReader
                While reader.Read
                    ' Quantities are read as text and summed; if one fails to convert, the Catch
                    ' keeps the partial sum built so far.
                    issued = issued + CType(reader.GetString(0), Double)
                End While
                reader.Close()
                ' Format returns text that is converted back to Decimal, rounding the sum to two
                ' places, e.g. 12.346 becomes 12.35.
                issued = Format(issued, "0.00")
            Catch ex As Exception

            End Try

            Try
                Dim query5 As String
                If Not txtslipno.Text = "" Then
                    ' Credits are matched on their challan column, using the same slip number text
                    ' that filters issues.
                    query5 = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and challan =@challan and id=@id"
                Else
                    query5 = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and id=@id"
                End If

                cmd = New MySqlCommand(query5, con)
                cmd.Parameters.AddWithValue("@material", Material)
                cmd.Parameters.AddWithValue("@submaterial", subMaterial)
                cmd.Parameters.AddWithValue("@remarks", remarks)
                If Not txtslipno.Text = "" Then cmd.Parameters.AddWithValue("@challan", txtslipno.Text)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                Dim reader As MySqlDataReader = cmd.ExecuteReader
                While reader.Read
                    credited = credited + CType(reader.GetString(0), Double)
                End While
                reader.Close()
                credited = Format(credited, "0.00")
            Catch ex As Exception

            End Try


            Dim rateCmd As New MySqlCommand
            Dim reader1 As MySqlDataReader
            Try
                ' The rate lookup uses the remark as the lot number; because the loop overwrites
                ' rate, the last distinct quantity read wins when several exist.
                Dim query4 = "select distinct(quantity) from materials2 where material=@material  and submaterial=@submaterial and lotno=@lotno"

                rateCmd = New MySqlCommand(query4, con)
                rateCmd.Parameters.AddWithValue("@material", Material)
                rateCmd.Parameters.AddWithValue("@submaterial", subMaterial)
                rateCmd.Parameters.AddWithValue("@lotno", remarks)
                reader1 = rateCmd.ExecuteReader
                While reader1.Read
                    rate = reader1.GetString(0)
                End While
                reader1.Close()
            Catch ex As Exception
                If reader1 IsNot Nothing Then reader1.Close()
            End Try

            ' Both branches produce the same row (index 0 equals Count - 1 when the list is
            ' empty): material, submaterial, total, rate, issued, credited, remark.
            If ListView4.Items.Count = 0 Then
                ListView4.Items.Add(Material)
                ListView4.Items(0).SubItems.Add(subMaterial)
                ListView4.Items(0).SubItems.Add(Format(total, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(rate, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(issued, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(credited, "0.00"))
                ListView4.Items(0).SubItems.Add(remarks)

            Else
                ListView4.Items.Add(Material)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(subMaterial)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(total, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(rate, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(issued, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(credited, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(remarks)
            End If

            ' Reset so the next key's total does not include this one.
            totalqnty = 0

        Next

    End Function
    ''' <summary>
    ''' Lists every issuedmaterial row for the slip in txtslipno, then a total row, then every
    ''' creditmaterial row whose challan equals the same text, then a second total row. count_iss
    ''' and count_rec count the rows of each kind.
    ''' </summary>
    Public Function by_slpno()

        ListView3.Items.Clear()

        ' The form-level counters restart here, so they reflect only the slip just loaded.
        count_iss = 0
        count_rec = 0

        Dim q1 As String = "select * from issuedmaterial where slipno=@slipno"

        Dim cmd As New MySqlCommand(q1, con)
        cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Dim q_count As Integer = 0
        Dim total As Decimal = 0
        ' cnt is the index of the row being built; it equals Count - 1 only because ListView3 was
        ' cleared at the start.
        Dim cnt As Integer = 0
        Try
        While reader.Read
            ' Issued row layout: column 3 as text, columns 4 to 7, a "0.00" placeholder, then
            ' columns 1, 0 and 2.
            ListView3.Items.Add(reader.GetString(3))

            ListView3.Items(cnt).SubItems.Add(reader.GetString(4))
            ListView3.Items(cnt).SubItems.Add(reader.GetString(5))
            ListView3.Items(cnt).SubItems.Add(reader.GetString(6))
            ListView3.Items(cnt).SubItems.Add(reader.GetString(7))
            ListView3.Items(cnt).SubItems.Add("0.00")
            ListView3.Items(cnt).SubItems.Add(reader.GetString(1))
            ListView3.Items(cnt).SubItems.Add(reader.GetString(0))
            ListView3.Items(cnt).SubItems.Add(reader.GetString(2))
            q_count = q_count + 1
            ' Column 7 is the issued quantity; a conversion failure leaves the method, and Finally
            ' still closes the reader.
            total = total + CType(reader.GetString(7), Double)
            count_iss = count_iss + 1
            cnt = cnt + 1
        End While
        Finally
        reader.Close()
        End Try
        ListView3.Items.Add("Total.")
        ListView3.Items(cnt).BackColor = Color.LightSkyBlue
        ListView3.Items(cnt).SubItems.Add(q_count & "  Items")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ' The issued total sits in the fourth subitem, under the column 7 quantity of the rows
        ' above it.
        ListView3.Items(cnt).SubItems.Add(Format(total, "0.00"))
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")

        ' Step past the total row so credit rows start at the next index.
        cnt = cnt + 1
        q_count = 0
        total = 0

        'Query for Credit
        Dim q2 As String = "select * from creditmaterial where challan=@challan"

        Dim cmd2 As New MySqlCommand(q2, con)
        cmd2.Parameters.AddWithValue("@challan", txtslipno.Text)
        Dim reader2 As MySqlDataReader = cmd2.ExecuteReader
        While reader2.Read
            ' Credit row layout: column 8 as text, columns 2 to 4, a "0.00" placeholder, the
            ' quantity from column 5, a "-" where issued rows carry column 1, then columns 0 and
            ' 1.
            ListView3.Items.Add(reader2.GetString(8))

            ListView3.Items(cnt).SubItems.Add(reader2.GetString(2))
            ListView3.Items(cnt).SubItems.Add(reader2.GetString(3))
            ListView3.Items(cnt).SubItems.Add(reader2.GetString(4))

            ListView3.Items(cnt).SubItems.Add("0.00")
            ListView3.Items(cnt).SubItems.Add(reader2.GetString(5))
            ListView3.Items(cnt).SubItems.Add("-")
            ListView3.Items(cnt).SubItems.Add(reader2.GetString(0))
            ListView3.Items(cnt).SubItems.Add(reader2.GetString(1))


            q_count = q_count + 1
            total = total + CType(reader2.GetString(5), Double)
            cnt = cnt + 1
            count_rec = count_rec + 1
        End While
        reader2.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(cnt).BackColor = Color.LightSkyBlue
        ListView3.Items(cnt).SubItems.Add(q_count & "  Items")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ' The credit total sits one column further right than the issued total, under the credit
        ' quantity column.
        ListView3.Items(cnt).SubItems.Add(Format(total, "0.00"))
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Rebuilds all four lists for the current slip; the return value is always Nothing.
    ''' </summary>
    Public Function show_mat_req()
        ListView1.Items.Clear()

        ListView2.Items.Clear()

        ListView3.Items.Clear()

        ListView4.Items.Clear()
        ' LoadSlipData runs before by_slpno, and the loop below reads only what ListView4 holds
        ' after those calls, since it was just cleared.
        LoadSlipData()
        by_slpno()
        Dim cmd2 As New MySqlCommand
        Dim j As Integer = 0
        Dim reader As MySqlDataReader
        ' For each ListView4 row, SubItems(3) (the rate column in Calculateshade rows) is
        ' overwritten with the quantity from materials; the last distinct value read wins, and a
        ' failed query leaves the old text.
        For j = 0 To ListView4.Items.Count - 1
            Try
                Dim query5 = "select distinct(quantity) from materials where material=@material  and submaterial=@submaterial"

                cmd2 = New MySqlCommand(query5, con)
                cmd2.Parameters.AddWithValue("@material", ListView4.Items(j).SubItems(0).Text)
                cmd2.Parameters.AddWithValue("@submaterial", ListView4.Items(j).SubItems(1).Text)
                reader = cmd2.ExecuteReader
                While reader.Read
                    ListView4.Items(j).SubItems(3).Text = reader.GetString(0)
                End While
                reader.Close()
            Catch ex As Exception
                If reader IsNot Nothing Then reader.Close()
            End Try
        Next
        Return Nothing
    End Function

    Private Sub ListViewslipno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewslipno.SelectedIndexChanged
        ' indexs is form-level; with several selections txtslipno ends with the last one, and with
        ' none it keeps its text.
        indexs = ListViewslipno.SelectedIndices
        For Each indx In indexs
            txtslipno.Text = ListViewslipno.Items(indx).Text
        Next

    End Sub

    Private Sub list2ID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list2ID.KeyDown
        ' Return or Escape closes the id panel and moves on by recipient type; any other issTo
        ' value leaves the panel open.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Escape Then
            If issTo = "contractor" Then
                panelid.Visible = False
                txtordno.Focus()
            ElseIf issTo = "finisher" Then
                panelid.Visible = False
                txtinvoice.Focus()
            End If
        End If
    End Sub
    Private Sub txtordno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub listvieworderno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listvieworderno.KeyDown


    End Sub
    Private Sub txtslipno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ListViewslipno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewslipno.KeyDown
        ' Closing the slip list with Return or Escape hands focus to the date box.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Escape Then
            panelslip.Visible = False
            cmbdate.Focus()
        End If
    End Sub
    Private Sub txtinvoice_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtinvoice.KeyDown
        ' Challan data loads only for a non-empty invoice, but focus moves to the material box
        ' either way.
        If e.KeyCode = Keys.Enter Then
            If txtinvoice.Text <> "" Then
                load_chno_data(txtinvoice.Text)
            End If
            cmbmaterial.Focus()
        End If
    End Sub
    Private Sub cmbmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmaterial.KeyDown
        ' Enter moves from material to submaterial; remarks, quantity and the Add button chain the
        ' same way below.
        If e.KeyCode = Keys.Enter Then cmbsubmaterial.Focus()
    End Sub

    Private Sub txtqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnty.KeyDown
        If e.KeyCode = Keys.Enter Then btnAdd.Focus()
    End Sub
    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then txtqnty.Focus()
    End Sub
    ''' <summary>
    ''' Validates material, submaterial and quantity in that order, stopping at the first blank with
    ''' a message. It then queues the entry, updates the running total and makes sure the material
    ''' pair exists in materials. No value is ever assigned to the result.
    ''' </summary>
    Public Function add_List() As Boolean


        ' Comparing a String with Nothing in VB is true for an empty string, so this acts like the
        ' submaterial check.
        If cmbmaterial.Text = Nothing Then
            MsgBox("Please fill Material fields", MsgBoxStyle.Information, "Blank fields")

            cmbmaterial.Focus()
            Exit Function
        ElseIf cmbsubmaterial.Text = "" Then
            MsgBox("Please fill Submaterial field", MsgBoxStyle.Information, "Blank fields")

            cmbsubmaterial.Focus()
            Exit Function
        ElseIf txtqnty.Text = Nothing Then


            MsgBox("Please fill txtqnty field", MsgBoxStyle.Information, "Blank fields")

            txtqnty.Focus()
            Exit Function
        Else

            Try

                ' i is form-level and must equal the index of the row just added; if it does not,
                ' the Catch swallows the error and i is not advanced.
                ListView1save.Items.Add(cmbmaterial.Text)

                ListView1save.Items(i).SubItems.Add(cmbsubmaterial.Text)

                ListView1save.Items(i).SubItems.Add(txtqnty.Text)
                ListView1save.Items(i).SubItems.Add(txtcolor.Text)
                ListView1save.Items(i).SubItems.Add(txtrate.Text)
                i = i + 1
            Catch ex As Exception

            End Try

            Try
                ' Label14 keeps a running quantity, e.g. "5" plus "2.5" shows 7.5; non-numeric
                ' text in either leaves it unchanged.
                Label14.Text = CType(Label14.Text, Double) * 1 + CType(txtqnty.Text, Double) * 1
            Catch ex As Exception

            End Try

            If Not cmbmaterial.Text = "" And Not cmbsubmaterial.Text = "" Then
                Dim check As String = 0
                Dim meterial As String = 0
                Dim sub_meterial As String = 0

                meterial = cmbmaterial.Text
                sub_meterial = cmbsubmaterial.Text
                ' The whole materials table is scanned, comparing columns 0 and 1 against the
                ' pair; the first match stops the scan.
                Dim query3 = "select * from materials "
                Dim col_1 As String
                Dim col_2 As String
                Dim cmd As New MySqlCommand(query3, con)
                Dim reader As MySqlDataReader = cmd.ExecuteReader
                While reader.Read
                    col_1 = reader.GetString(0)
                    col_2 = reader.GetString(1)
                    If col_1 = meterial And col_2 = sub_meterial Then
                        check = 1
                        Exit While
                    End If
                End While
                reader.Close()

                ' check holds the text "0" or "1"; only "0", meaning no match, leads to the
                ' insert.
                If CType(check, Double) = 0 Then
                    Try
                        ' A new pair is stored with quantity "0" and type 'Kg. '; insert errors
                        ' are ignored.
                        Dim queryud = "insert into materials (material,submaterial,quantity,type) values(@material,@submaterial,@quantity,'Kg. ')"
                        Dim cmd2 = New MySqlCommand(queryud, con)
                        cmd2.Parameters.AddWithValue("@material", cmbmaterial.Text)
                        cmd2.Parameters.AddWithValue("@submaterial", cmbsubmaterial.Text)
                        cmd2.Parameters.AddWithValue("@quantity", CType(0, String))
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                End If
            End If

        End If

    End Function

End Class
