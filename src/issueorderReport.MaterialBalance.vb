' Builds a material balance report. The form's Calculate method expands each order row in
' ListView1 into per-material requirement rows in ListView2, using figures from materialsetting2.
' It then adds up each distinct material and submaterial pair and compares that total with the
' issued, credited and purchased quantities held in the database. One summary row per pair goes
' into ListView4. The filters come from cmbSlip, txtOrder and txtId, and which of them are filled
' in decides the query text. Most queries run on the shared connection con, while the nested
' readers of the CheckBox4 path use con1 and con2 so that several readers can be open at once.
Imports MySql.Data.MySqlClient

Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Public Function Calculate() As Boolean
        ' Calculate sets no return value, so it returns False when it finishes. qty becomes the
        ' TOTAL of the current pair in the second loop. xqty is the requirement of one
        ' materialsetting2 row, xqty1 is the running sum for one pair, and balQty is the balance
        ' written to ListView4.
        Dim qty As Decimal = 0.0
        ListView2.Items.Clear()
        Dim arsty As New List(Of String)
        arsty.Clear()
        Dim xqty, balQty As Decimal
        xqty = 0.0
        balQty = 0.0
        Dim xqty1 As Decimal
        xqty1 = 0.0
        ' found is set for each materialsetting2 row and is not reset afterwards. The value left
        ' by the last row read in the first loop is the one tested before the CheckBox4 section,
        ' for every pair.
        Dim found As Boolean = False
        Dim n, i As Integer
        n = 0
        i = 0
        Dim Pqty As Decimal = 0.0
        Dim slipQry As New MySqlCommand
        Dim b As Boolean = False
        Dim q As String

        ' Each ListView1 row produces a blue header row, then one row per matching
        ' materialsetting2 record, then a separator row. con is used without being opened here, so
        ' it must already be open when Calculate runs.
        For row As Integer = 0 To ListView1.Items.Count - 1 Step 1
            ' The string "0" converts implicitly to Decimal zero, so a row whose quantity can't be
            ' parsed shows 0.00 in its header.
            Pqty = "0"
            b = False
            ListView2.Items.Add((ListView1.Items.Item(row).SubItems(0).Text))
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items.Item(row).SubItems(1).Text)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items.Item(row).SubItems(2).Text)

            Try
                ' A non-numeric value in column 4 throws here and is swallowed, leaving Pqty at
                ' zero.
                Pqty = CDec(ListView1.Items.Item(row).SubItems(4).Text)
            Catch ex As Exception

            End Try

            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(Pqty, "0.00"))
            ' When chkcolr is checked, color narrows the match. @color is added in both cases, and
            ' the shorter query just doesn't reference it.
            If chkcolr.Checked Then
                q = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
            Else
                q = "select * from materialsetting2 where quality=@quality and design=@design"
            End If
            slipQry = New MySqlCommand(q, con)
            ' The item's Text is the same as SubItems(0), so quality comes from the first column,
            ' like the header row.
            slipQry.Parameters.AddWithValue("@quality", ListView1.Items.Item(row).Text)
            slipQry.Parameters.AddWithValue("@design", ListView1.Items.Item(row).SubItems(1).Text)
            slipQry.Parameters.AddWithValue("@color", ListView1.Items.Item(row).SubItems(2).Text)
            ' This reader holds con until it is closed after the loop. That close has to come
            ' before the next command runs on con, because a MySQL connection allows one open
            ' reader at a time.
            Dim sten As MySqlDataReader = slipQry.ExecuteReader
            Dim xpch As Decimal = 0.0
            Dim xmch As Decimal = 0.0
            Dim xothch As Decimal = 0.0
            xmch = 0.0
            xpch = 0.0
            xothch = 0.0
            While sten.Read
                ' Columns 4 and 8 are added to give the quantity per unit of order. Passing each
                ' through Format and back rounds it to three places, so 0.12345 becomes 0.123.
                xmch = sten.GetValue(4)
                xmch = Format(xmch, "0.000")
                xothch = sten.GetValue(8)
                xothch = Format(xothch, "0.000")
                xqty = xmch + xothch
                b = True

                ListView2.Items.Add(sten.GetValue(2))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(sten.GetValue(3))
                ' The per-unit figure is multiplied by the order quantity in ListView1 column 4.
                ' For example, 0.500 + 0.250 = 0.750, and 0.750 × 40 gives 30.000 in the third
                ' column.
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format((xqty * ListView1.Items.Item(row).SubItems(4).Text), "0.000"))

                found = False
                ' arsty gets each material and submaterial pair once, in the order first seen,
                ' joined with vbNullChar. Each pair later produces one TOTAL row.
                If n = 0 Then
                    arsty.Add(sten.GetString(2) & vbNullChar & sten.GetString(3))
                    n = n + 1
                Else
                    For i = 0 To arsty.Count - 1 Step 1
                        If arsty.Item(i) = sten.GetString(2) & vbNullChar & sten.GetString(3) Then
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then
                        arsty.Add(sten.GetString(2) & vbNullChar & sten.GetString(3))
                    End If
                End If


            End While
            sten.Close()

            ' The separator row closes the group for this ListView1 row.
            ListView2.Items.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")

        Next
        Dim inner As Integer = 0
        Dim y As Integer = 0
        Dim k As Integer = 0
        n = 0


        Dim qu, tq As String


        ' Each key is split at its vbNullChar: qu is the text before it (the material) and tq the
        ' text after it (the submaterial).
        For k = 0 To arsty.Count - 1 Step 1
            ' Mid is 1-based. For a key made of "AB", vbNullChar and "C", the separator is found
            ' at y = 3, so qu = Mid(key, 1, 2) = "AB" and tq = Mid(key, 4) = "C".
            For y = 1 To arsty.Item(k).Length Step 1

                If Mid(arsty.Item(k), y, 1) = vbNullChar Then
                    qu = Mid(arsty.Item(k), 1, y - 1)
                    tq = Mid(arsty.Item(k), y + 1)
                    Exit For
                End If
            Next
            ' Rows are added up across every ListView1 group whose first two columns match the
            ' pair. Two groups giving 30.000 and 12.000 make a TOTAL of 42.000. Header rows hold
            ' quality and design in those same columns, so a header is counted as well if it
            ' equals the pair.
            For inner = 0 To ListView2.Items.Count - 1 Step 1
                If qu = ListView2.Items.Item(inner).SubItems(0).Text And tq = ListView2.Items(inner).SubItems(1).Text Then
                    xqty1 += ListView2.Items(inner).SubItems(2).Text
                End If

            Next

            ' qty is simply xqty1, which starts at zero for every pair because it is reset at the
            ' end of this loop.
            qty = "0"
            qty = xqty1

            ' The TOTAL row puts the sum in the second column, not the third like the material
            ' rows.
            ListView2.Items.Add(("TOTAL  " & qu & " " & tq))
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightGreen
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(qty, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")

            Dim issueQty As Decimal = 0.0
            Dim crdQty As Decimal = 0.0
            Dim tCalc As Decimal = 0.0
            Try
                tCalc = 0.0
                issueQty = 0.0
                ' The filters are checked in order: slip first, then order with id, then order
                ' alone, then id alone. If all three are empty, q keeps whatever query text it
                ' held before.
                If cmbSlip.Text <> "" Then
                    q = ("select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno =@slip and id=@id")
                ElseIf txtOrder.Text <> "" And txtId.Text <> "" Then
                    q = ("select quantity from issuedmaterial where material=@material and submaterial=@submaterial and osno=@order and id=@id")

                ElseIf txtOrder.Text <> "" And txtId.Text = "" Then
                    q = ("select quantity from issuedmaterial where material=@material and submaterial=@submaterial and osno=@order")

                ElseIf txtId.Text <> "" Then
                    q = ("select quantity from issuedmaterial where material=@material and submaterial=@submaterial and id=@id")

                End If

                ' All five parameters are added whichever query was chosen, so each branch finds
                ' the names it references.
                slipQry = New MySqlCommand(q, con)
                slipQry.Parameters.AddWithValue("@material", qu)
                slipQry.Parameters.AddWithValue("@submaterial", tq)
                slipQry.Parameters.AddWithValue("@slip", cmbSlip.Text)
                slipQry.Parameters.AddWithValue("@id", txtId.Text)
                slipQry.Parameters.AddWithValue("@order", txtOrder.Text)
                Dim rd As MySqlDataReader = slipQry.ExecuteReader
                While rd.Read
                    ' GetString is converted implicitly to Decimal. A non-numeric quantity throws,
                    ' the Catch below swallows it, and issueQty keeps the sum read up to that
                    ' point.
                    issueQty += rd.GetString(0)
                End While
                rd.Close()
                ' Rounds the issued total to two places.
                issueQty = Format(issueQty, "0.00")

            Catch ex As Exception

            End Try

            Try
                If cmbSlip.Text <> "" Then
                    ' creditmaterial keeps the slip in challan and the order in idtype, so @slip
                    ' and @order are matched against those columns here.
                    q = ("select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan =@slip and id=@id")
                ElseIf txtOrder.Text <> "" And txtId.Text <> "" Then
                    q = ("select quantity from creditmaterial where material=@material and submaterial=@submaterial and id=@id and idtype =@order")

                ElseIf txtOrder.Text <> "" And txtId.Text = "" Then
                    q = ("select quantity from creditmaterial where material=@material and submaterial=@submaterial and idtype =@order")

                ElseIf txtId.Text <> "" Then
                    q = ("select quantity from creditmaterial where material=@material and submaterial=@submaterial and id=@id")

                End If

                slipQry = New MySqlCommand(q, con)
                slipQry.Parameters.AddWithValue("@material", qu)
                slipQry.Parameters.AddWithValue("@submaterial", tq)
                slipQry.Parameters.AddWithValue("@slip", cmbSlip.Text)
                slipQry.Parameters.AddWithValue("@id", txtId.Text)
                slipQry.Parameters.AddWithValue("@order", txtOrder.Text)
                Dim rd As MySqlDataReader = slipQry.ExecuteReader
                While rd.Read
                    crdQty += rd.GetString(0)
                End While
                rd.Close()
                crdQty = Format(crdQty, "0.00")

            Catch ex As Exception

            End Try


            ' issueQty and crdQty above are computed for qu and tq. The block below can replace
            ' them.
            If Not found Then


                Dim dumArr As New List(Of Decimal)
                Dim sName, supporttype As New List(Of String)
                Dim dfgArr As New List(Of Decimal)


                ' With CheckBox4 checked, issued and credited totals are read for every material
                ' and submaterial pair matching the slip and id filters, not only for qu and tq.
                ' Each pair overwrites issueQty and crdQty, so the last pair read decides the
                ' values used. txtOrder is not used in this path.
                If CheckBox4.Checked = True Then

                    If cmbSlip.Text <> "" And txtId.Text = "" Then
                        q = ("select distinct(material) from issuedmaterial where slipno=@slip")
                    ElseIf cmbSlip.Text <> "" And txtId.Text <> "" Then
                        q = ("select distinct(material) from issuedmaterial where id=@id and slipno=@slip")

                    ElseIf txtId.Text <> "" Then
                        q = ("select distinct(material) from issuedmaterial where id=@id")
                    End If


                    slipQry = New MySqlCommand(q, con)
                    slipQry.Parameters.AddWithValue("@material", qu)
                    slipQry.Parameters.AddWithValue("@submaterial", tq)
                    slipQry.Parameters.AddWithValue("@slip", cmbSlip.Text)
                    slipQry.Parameters.AddWithValue("@id", txtId.Text)
                    slipQry.Parameters.AddWithValue("@order", txtOrder.Text)
                    ' myrd stays open on con while the inner queries run, so those queries use
                    ' con1 and con2.
                    Dim myrd As MySqlDataReader = slipQry.ExecuteReader

                    While myrd.Read
                        ' con1 is opened once for each material and closed in the Finally below.
                        ' It must be closed before Calculate runs, or Open throws.
                        con1.Open()
                        Dim subSql As String
                        If cmbSlip.Text <> "" And txtId.Text = "" Then
                            subSql = ("select distinct(submaterial) from issuedmaterial where material=@material and slipno=@slip")

                        ElseIf cmbSlip.Text <> "" And txtId.Text <> "" Then
                            subSql = ("select distinct(submaterial) from issuedmaterial where material=@material and id=@id and slipno=@slip")

                        ElseIf txtId.Text <> "" Then
                            subSql = ("select distinct(submaterial) from issuedmaterial where material=@material and id=@id")

                        End If

                        Dim cmd As New MySqlCommand(subSql, con1)
                        cmd.Parameters.AddWithValue("@material", myrd.GetString(0))
                        cmd.Parameters.AddWithValue("@slip", cmbSlip.Text)
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        Dim rd1 As MySqlDataReader = cmd.ExecuteReader
                        Try

                            While rd1.Read

                                Dim inner1Qty As Decimal = 0.0
                                Dim foundinner, ifcmdcond As Boolean
                                Dim st1, st2 As String


                                ' st1 and st2 are compared against the sName and supporttype
                                ' entries to skip pairs already handled.
                                st1 = myrd.GetString(0)
                                st2 = rd1.GetString(0)
                                st1.Trim()
                                st2.Trim()
                                foundinner = False
                                For ijk As Integer = 0 To sName.Count - 1
                                    If sName.Item(ijk).Trim() = st1 And supporttype.Item(ijk).Trim() = st2 Then
                                        foundinner = True
                                        Exit For
                                    End If
                                Next

                                If Not foundinner Then

                                    Dim isuSql As String
                                    ' con2 is opened twice for each pair, once for issued and once
                                    ' for credited rows, and each Finally closes it before the
                                    ' next Open.
                                    con2.Open()
                                    inner1Qty = 0.0
                                    If cmbSlip.Text <> "" And txtId.Text = "" Then
                                        isuSql = ("select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slip")

                                    ElseIf cmbSlip.Text <> "" And txtId.Text <> "" Then
                                        isuSql = ("select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and id=@id and slipno=@slip")

                                    ElseIf txtId.Text <> "" Then
                                        isuSql = ("select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and id=@id")

                                    End If
                                    Dim cmd2 As New MySqlCommand(isuSql, con2)
                                    cmd2.Parameters.AddWithValue("@material", myrd.GetString(0))
                                    cmd2.Parameters.AddWithValue("@submaterial", rd1.GetString(0))
                                    cmd2.Parameters.AddWithValue("@slip", cmbSlip.Text)
                                    cmd2.Parameters.AddWithValue("@id", txtId.Text)
                                    Dim rd2 As MySqlDataReader = cmd2.ExecuteReader
                                    Try

                                        While rd2.Read

                                            Try

                                                ' The inner Try skips a single bad quantity and
                                                ' keeps adding the rest, unlike the issued query
                                                ' above, where one bad value ends the sum.
                                                inner1Qty += rd2.GetValue(0)

                                            Catch ex As Exception

                                            End Try


                                        End While
                                    Catch ex As Exception

                                    Finally
                                        rd2.Close()
                                        con2.Close()
                                    End Try

                                    ' Formatting to "0.000" rounds the issued total for this pair
                                    ' to three places.
                                    issueQty = Format(inner1Qty, "0.000")

                                    Dim inner2Qty As Decimal = 0.0
                                    con2.Open()

                                    Dim crdSql As String
                                    inner2Qty = 0.0
                                    If cmbSlip.Text <> "" And txtId.Text = "" Then
                                        crdSql = ("select * from creditmaterial where material=@material and submaterial=@submaterial and challan=@slip")

                                    ElseIf cmbSlip.Text <> "" And txtId.Text <> "" Then
                                        crdSql = ("select * from creditmaterial where material=@material and submaterial=@submaterial and id=@id and challan=@slip")

                                    ElseIf txtId.Text <> "" Then
                                        crdSql = ("select * from creditmaterial where material=@material and submaterial=@submaterial and id=@id")

                                    End If

                                    Dim cmd1 As New MySqlCommand(crdSql, con2)
                                    cmd1.Parameters.AddWithValue("@material", myrd.GetString(0))
                                    cmd1.Parameters.AddWithValue("@submaterial", rd1.GetString(0))
                                    cmd1.Parameters.AddWithValue("@slip", cmbSlip.Text)
                                    cmd1.Parameters.AddWithValue("@id", txtId.Text)
                                    Dim rd3 As MySqlDataReader = cmd1.ExecuteReader
                                    Try

                                        While rd3.Read

                                            Try

                                                ' With select *, column 5 is the credited quantity
                                                ' that gets added up here.
                                                inner2Qty += rd3.GetString(5)

                                            Catch ex As Exception

                                            End Try


                                        End While
                                    Catch ex As Exception

                                    Finally
                                        rd3.Close()
                                        con2.Close()
                                    End Try

                                    crdQty = Format(inner2Qty, "0.000")
                                End If
                            End While


                        Catch ex As Exception

                        Finally

                            rd1.Close()
                            con1.Close()
                        End Try


                    End While
                    myrd.Close()
                End If

            End If
            Dim purQty As Decimal = 0.0
            Dim slip As New MySqlCommand
            If txtOrder.Text <> "" Then
                Dim rd6 As MySqlDataReader
                Try
                    Dim string9 As String
                    ' purQty is assigned, not added, so it ends up as the last distinct quantity
                    ' read. If the query returns nothing, it stays zero. Without an order number,
                    ' no purchase figure is looked up.
                    string9 = ("select distinct(quantity) from purchasematerial where material=@material  and submaterial=@submaterial and orderno =@order")
                    slip = New MySqlCommand(string9, con)
                    slip.Parameters.AddWithValue("@material", qu)
                    slip.Parameters.AddWithValue("@submaterial", tq)
                    slip.Parameters.AddWithValue("@order", txtOrder.Text)
                    rd6 = slip.ExecuteReader
                    While rd6.Read
                        purQty = rd6.GetString(0)

                    End While
                    rd6.Close()


                Catch ex As Exception
                    rd6.Close()
                End Try
            End If

            ' The balance is the requirement less what was issued, plus what was credited back.
            ' For example, 42.000 - 50.000 + 10.000 = 2.000.
            balQty = qty - issueQty + crdQty

            ' Both branches write the same columns: material, submaterial, required, purchased,
            ' issued, credited and balance. ListView4 is not cleared in Calculate, so these rows
            ' are appended after any already present.
            If ListView4.Items.Count = 0 Then
                ListView4.Items.Add(qu)
                ListView4.Items.Item(0).SubItems.Add(tq)
                ListView4.Items.Item(0).SubItems.Add(Format(qty, "0.00"))
                ListView4.Items.Item(0).SubItems.Add(Format(purQty, "0.000"))
                ListView4.Items.Item(0).SubItems.Add(Format(issueQty, "0.000"))
                ListView4.Items.Item(0).SubItems.Add(Format(crdQty, "0.000"))
                ListView4.Items.Item(0).SubItems.Add(Format(balQty, "0.000"))
            Else

                ListView4.Items.Add(qu)
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(tq)
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(Format(qty, "0.00"))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(Format(purQty, "0.000"))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(Format(issueQty, "0.000"))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(Format(crdQty, "0.000"))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(Format(balQty, "0.000"))

            End If
            ' xqty1 is added to with +=. Resetting it here keeps each TOTAL from including the
            ' sums of earlier pairs.
            xqty1 = 0
        Next

    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtOrder_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOrder.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in txtOrder runs show().
            show()
        End If
    End Sub

    Private Sub txtOrder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtOrder.SelectedIndexChanged

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
        ' A fresh issueorderReport is opened modally after this one is closed. ShowDialog blocks
        ' until the new form closes, so Focus runs only after that.
        Dim objj As New TORVAVIK.issueorderReport
        objj.ShowDialog()
        objj.Focus()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Panel5 is hidden here and shown again by double-clicking list.
        Panel5.Visible = False
    End Sub

    Private Sub list_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles list.MouseDoubleClick
        Panel5.Visible = True
    End Sub

    Private Sub list_SelectedIndexChanged(sender As Object, e As EventArgs) Handles list.SelectedIndexChanged

    End Sub

    Private Sub chkalYd_CheckedChanged(sender As Object, e As EventArgs) Handles chkalYd.CheckedChanged
        If chkalYd.Checked = True Then
            ' Checking either unit box unchecks the other. Unchecking changes nothing, so both may
            ' end up unchecked.
            ChkalMtr.Checked = False

        Else

        End If
    End Sub

    Private Sub ChkalMtr_CheckedChanged(sender As Object, e As EventArgs) Handles ChkalMtr.CheckedChanged
        If ChkalMtr.Checked = True Then
            chkalYd.Checked = False

        Else

        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub cmbSlip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSlip.SelectedIndexChanged
        ' Choosing a slip reloads the records right away through loadAllRecord.
        loadAllRecord()
    End Sub
End Class
