' Builds a material requirement for the chosen order out of the rows in ListView4, looks each
' material up in a settings table, and compares the totals with what placematorder already holds
' for that order. Calculate2 and Calculate22 each turn every ListView4 row into a block of detail
' lines in ListView3. They gather the distinct material and submaterial pairs, add a TOTAL line
' for each pair, and write the quantity still to be ordered into ListView2. Calculate22 also
' carries one more setting column through to those outputs. Both read cmbcatgry, cmbodno and
' RadioButton2, and run their queries on the form's connection con, which must be open when they
' are called. The remaining handlers check that the order is authorised, move focus between fields
' on Enter, and open other forms.
Imports MySql.Data.MySqlClient
Partial Public Class material_ordr_agnst_req
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents txtchallan As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These controls are declared WithEvents so the Handles clauses below can bind to them;
    ''' cmbtype and cmbdate are where the Enter-key focus chains stop.
    ''' </summary>
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtrefno As System.Windows.Forms.TextBox
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Appends one block per ListView4 row to ListView3: a blue header line, one line per matching
    ''' setting row, and a dashes separator. After all the blocks it appends one green TOTAL line
    ''' per distinct material/submaterial pair and fills ListView2 with the remaining quantity for
    ''' each pair. ListView3 is added to but never cleared here. No value is assigned to the result,
    ''' so the function returns False.
    ''' </summary>
    Public Function Calculate2() As Boolean
        Dim ct As Decimal
        Dim catgry As Boolean
        Dim qnty As Decimal
        Dim cmd As New MySqlCommand
        Dim found As Boolean
        Dim count As Integer
        Dim count1 As Integer
        Dim total As Decimal = 0.0
        Dim quality As String
        Dim design As String
        ' ListView2 is cleared so that it holds only the pairs from this run.
        ListView2.Items.Clear()
        Dim m As Integer
        ' key collects each distinct "material#submaterial" pair in the order it is first seen,
        ' and it drives the totals loop that comes after the blocks.
        Dim key As List(Of String) = New List(Of String)
        key.Clear()
        found = False
        count = 0
        count1 = 0
        qnty = 0.0
        cmd = New MySqlCommand
        catgry = False
        ' The code uses a ListView4 row's Text (also SubItems(0)) as quality, SubItems(1) as
        ' design, SubItems(2) as color and SubItems(4) as the quantity.
        For m = 0 To ListView4.Items.Count - 1
            qnty = "0"
            catgry = False
            ListView3.Items.Add(ListView4.Items(m).SubItems(0).Text)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(m).SubItems(1).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(m).SubItems(2).Text)
            ' The quantity text is converted to Decimal implicitly, so text that is not numeric
            ' throws and stops the whole calculation.
            qnty = ListView4.Items(m).SubItems(4).Text
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(qnty, "0.00"))
            Dim qry13 As String
            ' RadioButton2 chooses materialsetting2 over materialsetting, and the fallback query
            ' below makes the same choice.
            If RadioButton2.Checked = True Then
                qry13 = "select * from materialsetting2 where quality=@quality and design=@design and color=@color and categery =@categery"
            Else
                qry13 = "select * from materialsetting where quality=@quality and design=@design and color=@color and categery =@categery"
            End If

            cmd = New MySqlCommand(qry13, con)
            cmd.Parameters.AddWithValue("@quality", ListView4.Items(m).Text)
            cmd.Parameters.AddWithValue("@design", ListView4.Items(m).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@color", ListView4.Items(m).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@categery", cmbcatgry.Text)
            Dim dr14 As MySqlDataReader
            dr14 = cmd.ExecuteReader
            ' Columns 2 and 3 of each setting row are the material and submaterial, and column 4
            ' is multiplied by the row quantity. For example, a quantity of 10 and a column 4
            ' value of 2.5 give 25.000.
            While dr14.Read
                catgry = True
                ListView3.Items.Add(dr14.GetValue(2))
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr14.GetValue(3))
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(dr14.GetValue(4) * ListView4.Items(m).SubItems(4).Text, "0.000"))
                found = False
                ' count only ever becomes 1 in this branch, so it marks that the first key has
                ' been added without a search. Each later pair is searched for in key and added
                ' only if it is absent, so key never holds duplicates.
                If count = 0 Then
                    key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                    count += 1
                Else
                    For count1 = 0 To key.Count - 1
                        If key(count1) = dr14.GetString(2) & "#" & dr14.GetString(3) Then
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then
                        key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                    End If
                End If
            End While
            ' When no setting row matches the category and color, the query is retried on quality
            ' and design alone, so rows of any color and category are listed.
            If catgry = False Then
                ' The reader is closed before the next command runs, because the MySQL connector
                ' allows only one open reader per connection.
                dr14.Close()
                catgry = False
                If RadioButton2.Checked = True Then
                    qry13 = "select * from materialsetting2 where quality=@quality and design=@design"
                Else
                    qry13 = "select * from materialsetting where quality=@quality and design=@design"
                End If
                cmd = New MySqlCommand(qry13, con)
                cmd.Parameters.AddWithValue("@quality", ListView4.Items(m).Text)
                cmd.Parameters.AddWithValue("@design", ListView4.Items(m).SubItems(1).Text)
                dr14 = cmd.ExecuteReader
                While dr14.Read
                    ListView3.Items.Add(dr14.GetValue(2))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr14.GetValue(3))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(dr14.GetValue(4) * ListView4.Items(m).SubItems(4).Text, "0.000"))
                    found = False
                    If count = 0 Then
                        key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                        count += 1
                    Else
                        For count1 = 0 To key.Count - 1
                            If key(count1) = dr14.GetString(2) & "#" & dr14.GetString(3) Then
                                found = True
                                Exit For
                            End If
                        Next
                        If found = False Then
                            key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                        End If
                    End If
                End While
            End If
            dr14.Close()
            ' The dashes line ends the block for this ListView4 row. The TOTAL lines are appended
            ' only after every block.
            ListView3.Items.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
        Next m
        Dim pair As Integer = 0
        Dim length As Integer
        Dim sum As Decimal = 0
        Dim material As String
        Dim subMaterial As String
        Dim i As Integer
        Dim j As Integer
        Dim key1 As String = Nothing
        Dim xyz As Decimal = 0
        ' Each pair found above gets its own TOTAL line in ListView3 and its own row in ListView2.
        For i = 0 To key.Count - 1
            ' Mid is 1-based and the loop stops at the first "#", so "AB#CD" gives material "AB"
            ' and subMaterial "CD".
            For n = 1 To key(i).Length
                If Mid(key(i), n, 1) = "#" Then
                    material = Mid(key(i), 1, n - 1)
                    subMaterial = Mid(key(i), n + 1)
                    Exit For
                End If

            Next n
            ' Every line in ListView3 is scanned, so any line whose first two columns equal the
            ' pair adds its column 2. Two blocks giving 25.000 and 10.000 for the same pair make a
            ' total of 35.000.
            For j = 0 To ListView3.Items.Count - 1
                If material = ListView3.Items(j).SubItems(0).Text And subMaterial = ListView3.Items(j).SubItems(1).Text Then
                    total = total + ListView3.Items(j).SubItems(2).Text
                End If
            Next j

            qnty = "0"
            qnty = total
            ' The label goes in column 0 and the total in column 1, so TOTAL lines never match the
            ' pair test above.
            ListView3.Items.Add("TOTAL  " & material & " " & subMaterial)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightGreen
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(qnty, "0.000"))
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("")
            Dim placed_qnty As Decimal = 0
            ' Any failure in this lookup is treated as nothing placed yet, so the full total shows
            ' as still required.
            Try
                Dim str5 As String
                ' Quantity already ordered against this order number for the same material and
                ' submaterial, which an order line keeps as its category and material.
                str5 = "select sum(qunatity) from placematorder where categery=@material and material=@submaterial and osno=@osno"
                Dim cmd6 As New MySqlCommand(str5, con)
                cmd6.Parameters.AddWithValue("@material", material)
                cmd6.Parameters.AddWithValue("@submaterial", subMaterial)
                cmd6.Parameters.AddWithValue("@osno", cmbodno.Text)
                Dim dtr6 As MySqlDataReader
                dtr6 = cmd6.ExecuteReader
                While dtr6.Read
                    ' SUM returns NULL when nothing has been ordered yet, so placed_qnty stays 0 in that
                    ' case.
                    If Not IsDBNull(dtr6.GetValue(0)) Then placed_qnty = dtr6.GetValue(0)
                End While
                dtr6.Close()
            Catch ex As Exception
                placed_qnty = 0
            End Try
            ' Remaining is the total minus the placed quantity: 35.000 needed with 20 placed shows
            ' 15.000. It goes negative when more has been placed than is needed.
            ListView2.Items.Add(Format(qnty - placed_qnty, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(material)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(subMaterial)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(placed_qnty)
            ' total is reset so the next pair starts its sum from zero.
            total = 0
        Next i
    End Function
    ''' <summary>
    ''' Works like Calculate2 but also carries column 8 of the setting rows. That value is the
    ''' fourth column of each detail line, is stored per pair in key2, and is shown on the TOTAL
    ''' line and in ListView2. Its placed-quantity lookup matches placematorder on the material and
    ''' submaterial columns instead of categery and material.
    ''' </summary>
    Public Function Calculate22() As Boolean
        Dim ct As Decimal
        Dim catgry As Boolean
        Dim qnty As Decimal
        Dim cmd As New MySqlCommand
        Dim found As Boolean
        Dim count As Integer
        Dim count1 As Integer
        Dim total As Decimal = 0.0
        Dim quality As String
        Dim design As String
        ListView2.Items.Clear()
        Dim m As Integer
        Dim key As List(Of String) = New List(Of String)
        ' key2 runs parallel to key: key2(i) is column 8 of the first setting row that produced
        ' key(i), and later rows with the same pair do not change it.
        Dim key2 As List(Of String) = New List(Of String)
        key.Clear()
        key2.Clear()
        found = False
        count = 0
        count1 = 0
        qnty = 0.0
        cmd = New MySqlCommand
        catgry = False
        For m = 0 To ListView4.Items.Count - 1
            qnty = "0"
            catgry = False
            ListView3.Items.Add(ListView4.Items(m).SubItems(0).Text)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(m).SubItems(1).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(m).SubItems(2).Text)
            qnty = ListView4.Items(m).SubItems(4).Text
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(qnty, "0.00"))
            Dim qry13 As String
            If RadioButton2.Checked = True Then
                qry13 = "select * from materialsetting2 where quality=@quality and design=@design and color=@color and categery =@categery"
            Else
                qry13 = "select * from materialsetting where quality=@quality and design=@design and color=@color and categery =@categery"
            End If

            cmd = New MySqlCommand(qry13, con)
            cmd.Parameters.AddWithValue("@quality", ListView4.Items(m).Text)
            cmd.Parameters.AddWithValue("@design", ListView4.Items(m).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@color", ListView4.Items(m).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@categery", cmbcatgry.Text)
            Dim dr14 As MySqlDataReader
            ' As in Calculate2, an open reader must be closed before another command runs on con,
            ' which is why dr14 is closed before the fallback query.
            dr14 = cmd.ExecuteReader
            While dr14.Read
                catgry = True
                ListView3.Items.Add(dr14.GetValue(2))
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr14.GetValue(3))
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(dr14.GetValue(4) * ListView4.Items(m).SubItems(4).Text, "0.000"))
                ' Column 8 is added as a fourth column, and the separator line below gets four
                ' dashes columns to match.
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr14.GetValue(8))
                ' key2 gets one entry each time a new key is added, from either query, so it
                ' stays aligned with the key list.
                found = False
                If count = 0 Then
                    key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                    key2.Add(dr14.GetValue(8))
                    count += 1
                Else
                    For count1 = 0 To key.Count - 1
                        If key(count1) = dr14.GetString(2) & "#" & dr14.GetString(3) Then
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then
                        key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                        key2.Add(dr14.GetValue(8))
                    End If
                End If
            End While
            ' The fallback on quality and design alone also records column 8, so key2 stays filled
            ' for pairs found only this way.
            If catgry = False Then
                dr14.Close()
                catgry = False
                If RadioButton2.Checked = True Then
                    qry13 = "select * from materialsetting2 where quality=@quality and design=@design"
                Else
                    qry13 = "select * from materialsetting where quality=@quality and design=@design"
                End If
                cmd = New MySqlCommand(qry13, con)
                cmd.Parameters.AddWithValue("@quality", ListView4.Items(m).Text)
                cmd.Parameters.AddWithValue("@design", ListView4.Items(m).SubItems(1).Text)
                dr14 = cmd.ExecuteReader
                While dr14.Read
                    ListView3.Items.Add(dr14.GetValue(2))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr14.GetValue(3))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(dr14.GetValue(4) * ListView4.Items(m).SubItems(4).Text, "0.000"))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr14.GetValue(8))
                    found = False
                    If count = 0 Then
                        key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                        key2.Add(dr14.GetValue(8))
                        count += 1
                    Else
                        For count1 = 0 To key.Count - 1
                            If key(count1) = dr14.GetString(2) & "#" & dr14.GetString(3) Then
                                found = True
                                Exit For
                            End If
                        Next
                        If found = False Then
                            key.Add(dr14.GetString(2) & "#" & dr14.GetString(3))
                            key2.Add(dr14.GetValue(8))
                        End If
                    End If
                End While
            End If
            dr14.Close()
            ListView3.Items.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
        Next m
        Dim pair As Integer = 0
        Dim length As Integer
        Dim sum As Decimal = 0
        Dim material As String
        Dim subMaterial As String
        Dim wastage As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim key1 As String = Nothing
        Dim xyz As Decimal = 0
        For i = 0 To key.Count - 1
            ' wastage is set only while scanning the characters before "#". If a key starts with
            ' "#", it keeps the value from the previous pair, or Nothing for the first one.
            For n = 1 To key(i).Length
                If Mid(key(i), n, 1) = "#" Then
                    material = Mid(key(i), 1, n - 1)
                    subMaterial = Mid(key(i), n + 1)
                    Exit For
                Else
                    wastage = key2(i)
                End If
            Next n
            ' This sum works as in Calculate2; the fourth column of the detail lines plays no part
            ' in it.
            For j = 0 To ListView3.Items.Count - 1
                If material = ListView3.Items(j).SubItems(0).Text And subMaterial = ListView3.Items(j).SubItems(1).Text Then
                    total = total + ListView3.Items(j).SubItems(2).Text
                End If
            Next j
            qnty = "0"
            qnty = total
            ListView3.Items.Add("TOTAL  " & material & " " & subMaterial)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightGreen
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(qnty, "0.000"))
            ' The column 8 value is placed in column 2 of the TOTAL line, after the total.
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(wastage)
            Dim placed_qnty As Decimal = 0
            Try
                Dim str5 As String
                ' The columns matched here differ from those matched in Calculate2.
                str5 = "select sum(qunatity) from placematorder where material=@material and submaterial=@submaterial and osno=@osno"
                Dim cmd6 As New MySqlCommand(str5, con)
                cmd6.Parameters.AddWithValue("@material", material)
                cmd6.Parameters.AddWithValue("@submaterial", subMaterial)
                cmd6.Parameters.AddWithValue("@osno", cmbodno.Text)
                Dim dtr6 As MySqlDataReader
                dtr6 = cmd6.ExecuteReader
                While dtr6.Read
                    If Not IsDBNull(dtr6.GetValue(0)) Then placed_qnty = dtr6.GetValue(0)
                End While
                dtr6.Close()
            Catch ex As Exception
                placed_qnty = 0
            End Try
            ListView2.Items.Add(Format(qnty - placed_qnty, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(material)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(subMaterial)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(placed_qnty)
            ' ListView2 gets a fifth column with the column 8 value, so its columns must allow for
            ' it.
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(wastage)
            total = 0
        Next i
    End Function
    ''' <summary>
    ''' Reads the auth value for the chosen order number, and Exit While means only the first row
    ''' returned is checked. A value of "0" clears ListView2, shows the not-authorised message and
    ''' leaves the labels as they were. No rows at all, or any other value, lets the labels update.
    ''' </summary>
    Private Sub cmbodno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbodno.SelectedIndexChanged
        Dim dr1 As MySqlDataReader
        Dim str As String
        Dim cmd As MySqlCommand
        Try
            str = "select distinct(auth) from ordersheet where osno=@osno"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", cmbodno.Text)
            dr1 = cmd.ExecuteReader
            While dr1.Read
                If dr1.GetString(0) = "0" Then
                    dr1.Close()
                    ListView2.Items.Clear()
                    MsgBox(" IPO No Not Authorised ")
                    Exit Sub
                End If
                Exit While
            End While
            dr1.Close()
        Catch ex As Exception
            ' On failure the error is logged and the labels are not updated.
            WriteLog(ex.Message, "cmbodno->SelectedIndexChanged", "Material Order")

            ' dr1 is still Nothing if the failure happened before ExecuteReader returned, which is
            ' why it is checked before Close.
            If dr1 IsNot Nothing Then dr1.Close()
            Exit Sub
        End Try
        lblosno.Text = "IPO No. " & cmbodno.Text
        Label7.Text = "Materiel Requirment  For OsNo " & cmbodno.Text
    End Sub

    ''' <summary>
    ''' Makes Panel3 visible and does nothing else.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel3.Visible = True
    End Sub


    ''' <summary>
    ''' Enter moves focus from txtchallan to txtrefno, and txtrefno passes it on to cmbdate.
    ''' </summary>
    Private Sub txtchallan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtchallan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrefno.Focus()
        End If
    End Sub

    Private Sub txtchallan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtchallan.TextChanged

    End Sub

    Private Sub txtrefno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrefno.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbdate.Focus()
        End If
    End Sub

    Private Sub txtrefno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrefno.TextChanged

    End Sub

    ''' <summary>
    ''' Enter runs lod_ratGst before focus moves to cmbquality. Changing the selection runs it as
    ''' well, so both keyboard and mouse trigger it.
    ''' </summary>
    Private Sub cmbsubmat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmat.KeyDown
        If e.KeyCode = Keys.Enter Then
            lod_ratGst()
            cmbquality.Focus()
        End If
    End Sub

    Private Sub cmbsubmat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmat.SelectedIndexChanged
        lod_ratGst()
    End Sub

    ''' <summary>
    ''' Enter on cmblot moves to txtqnty, and txtqnty passes focus on to cmbtype.
    ''' </summary>
    Private Sub cmblot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmblot.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqnty.Focus()
        End If
    End Sub

    Private Sub cmblot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblot.SelectedIndexChanged


    End Sub

    Private Sub txtqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbtype.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only letters are blocked, so digits, spaces, punctuation and symbols can still be typed, and
    ''' pasted text does not pass through KeyPress.
    ''' </summary>
    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged

    End Sub

    ''' <summary>
    ''' With no Handles clause, this and the other txtid and txtremarks handlers run only when
    ''' attached with AddHandler.
    ''' </summary>
    Private Sub txtid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtchallan.Focus()
        End If
    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until editMaterialOrder is closed, so the Focus call runs only after that.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim frm As New editMaterialOrder
        frm.ShowDialog()
        frm.Focus()
    End Sub


    ''' <summary>
    ''' Yes opens Gatepass and No opens material_ag_req_print. A YesNo box offers no other result,
    ''' so exactly one of the two forms opens each time, modally.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim d As DialogResult
        d = MsgBox("Are you want to Print Order Invoce ? If Print Challan Click No ", MsgBoxStyle.YesNo, "Conformation")
        If d = Windows.Forms.DialogResult.Yes Then
            Dim frm As New Gatepass
            frm.ShowDialog()
            frm.Focus()
        Else
            Dim frm As New material_ag_req_print
            frm.ShowDialog()
            frm.Focus()
        End If

    End Sub


End Class
