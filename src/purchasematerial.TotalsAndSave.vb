' Records incoming material purchases. Rows are collected in listview1 through the entry fields,
' each with a line total that includes GST. On save, each row becomes a purchasematerial record,
' and its quantity is added to stock in materials (by material and submaterial) and in materials2
' (by lot). The class-level fields total, vatamount, q, indx and indexs are shared between the
' add, select, remove and save handlers, and the save path expects check to pass before save_Data
' runs. A second list, ListView2, shows materials at or under a typed quantity threshold or rows
' from load_data, and selecting one of its rows fills the entry fields.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports TORVAVIK.purchasematerial
Imports TORVAVIK.Num2Alpha
Partial Public Class purchasematerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the material, submaterial, quantity and rate boxes but leaves lbltotalrate and cmblot
    ''' alone. There is no Return, so it gives the Boolean default False.
    ''' </summary>
    Public Function clear() As Boolean

        cmbmaterial.Text = ""
        txtqnty.Text = ""
        txtrate.Text = ""
        cmbmaterial.Text = ""
        cmbsubmat.Text = ""

    End Function

    ''' <summary>
    ''' Lists in ListView2 every materials row whose third column is at or under fixqnty, showing
    ''' columns 0 to 2 as text. f counts only the rows added, so SubItems go to the item just
    ''' created. Example with threshold 100: quantities 40, 150, 90 produce items 0 and 1.
    ''' </summary>
    Public Function lod_qnty_less100(ByVal fixqnty As Integer)


        ListView2.Items.Clear()
        Dim f As Integer
        f = 0
        Dim qrstr As String = "select * from materials"
        Dim com As New MySqlCommand(qrstr, con)
        ' ExecuteReader sits outside the Try, so a query failure goes back to the caller with no
        ' reader to close.
        Dim rd As MySqlDataReader = com.ExecuteReader()
        Try

            While rd.Read()
                ' The text quantity is converted to a number for the comparison. A non-numeric
                ' value throws, the Catch closes the reader, and the rows already added stay
                ' listed.
                If rd.GetString(2) <= fixqnty Then

                    ListView2.Items.Add(rd.GetString(0))
                    ListView2.Items(f).SubItems.Add(rd.GetString(1))
                    ListView2.Items(f).SubItems.Add(rd.GetString(2))
                    f = f + 1

                End If


            End While
            rd.Close()

        Catch ex As Exception
            rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Worked line total: quantity 10, rate 50, GST 18 gives 500 + 90 = 590 in lbltotalrate. A
    ''' conversion failure is swallowed, so the label keeps its previous value and the add still
    ''' goes ahead.
    ''' </summary>
    Private Sub btnadd_Click(sender As System.Object, e As System.EventArgs) Handles btnadd.Click
        Try
            ' Multiplying the text by 1 forces a numeric conversion, so empty or non-numeric text
            ' throws here and ends the calculation.
            Dim qnty As New Decimal(txtqnty.Text * 1)
            Dim rate As New Decimal(txtrate.Text * 1)
            total = qnty * rate
            vatamount = Convert.ToDouble(total) * txtgst.Text / 100

            total = total + vatamount

            lbltotalrate.Text = total
        Catch ex As Exception
        End Try

        ' found_duplicate returns True only when the user answers No, and only then is the row not
        ' added.
        If found_duplicate() = True Then Exit Sub
        add_List()
        cmbmaterial.Focus()
    End Sub
    ''' <summary>
    ''' Matches rows by material (column 0) and submaterial (column 1). Each match asks the user
    ''' separately: No returns True at once, while Yes keeps scanning, so a later match asks again.
    ''' It returns False when nothing matches or every prompt was accepted.
    ''' </summary>
    Public Function found_duplicate() As Boolean
        Dim i, first, last As Integer
        first = 0
        last = listview1.Items.Count - 1
        For i = first To last
            If cmbmaterial.Text = listview1.Items(i).Text And cmbsubmat.Text = listview1.Items(i).SubItems(1).Text Then

                If MsgBox("This Material and SubMaterial already Exists.Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return True

            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' KeyDown fires before the pressed key reaches the text, so this total uses the GST text as it
    ''' stood. The TextChanged handler below recomputes with the new text. Enter moves on to cmbstt.
    ''' </summary>
    Private Sub txtgst_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgst.KeyDown
        Try
            Dim qnty As New Decimal(txtqnty.Text * 1)
            Dim rate As New Decimal(txtrate.Text * 1)
            total = qnty * rate
            vatamount = Convert.ToDouble(total) * txtgst.Text / 100

            total = total + vatamount

            lbltotalrate.Text = total
        Catch ex As Exception
        End Try
        If e.KeyCode = Keys.Enter Then
            cmbstt.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Keeps lbltotalrate in step with each edit of the GST box, using the same formula as btnadd.
    ''' </summary>
    Private Sub txtgst_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgst.TextChanged
        Try
            Dim qnty As New Decimal(txtqnty.Text * 1)
            Dim rate As New Decimal(txtrate.Text * 1)
            total = qnty * rate
            vatamount = Convert.ToDouble(total) * txtgst.Text / 100

            total = total + vatamount

            lbltotalrate.Text = total
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' q serves as the row count here and is reset to 0 by save_Data. The removed row is at indx,
    ''' the last index set by the listview1 selection handler. If indx is out of range, Remove
    ''' throws, the prompt is shown and q is left unchanged.
    ''' </summary>
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If q = 0 Then
            MsgBox("There are no record for remove!", MsgBoxStyle.Exclamation, "Blank fields")
        Else
            Try


                listview1.Items(indx).Remove()
                q = q - 1
            Catch ex As Exception
                MsgBox("Please select perticular record", MsgBoxStyle.Information, "NO any selected data")
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Copies a selected listview1 row back into the entry fields. Columns 5 (GST) and 7 (order
    ''' number) are not loaded. With several rows selected, each pass overwrites the fields, so the
    ''' last one wins. The loop also leaves the class-level indx on that row for btnremove. An empty
    ''' selection runs no passes, so indx keeps its old value.
    ''' </summary>
    Private Sub listview1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listview1.SelectedIndexChanged

        indexs = listview1.SelectedIndices

        clear()

        For Each indx In indexs


            cmbmaterial.Text = listview1.Items(indx).Text
            cmbsubmat.Text = listview1.Items(indx).SubItems(1).Text
            txtqnty.Text = listview1.Items(indx).SubItems(2).Text
            txtrate.Text = listview1.Items(indx).SubItems(3).Text
            lbltotalrate.Text = listview1.Items(indx).SubItems(4).Text
            cmblot.Text = listview1.Items(indx).SubItems(6).Text


        Next

    End Sub

    ''' <summary>
    ''' For each listview1 row, three steps run in order: insert a purchasematerial record, add the
    ''' quantity to materials, then add it to materials2 for the row's lot. The statements run one
    ''' by one on con. An exception outside the inner Try blocks stops the loop, and the rows
    ''' already written stay written. There is no Return, so the result is False.
    ''' </summary>
    Public Function save_Data() As Boolean
        If listview1.Items.Count = 0 Then


            MsgBox("There are no record for save!", MsgBoxStyle.Exclamation, "No data")

        Else
            Dim smd1 As MySqlCommand
            Dim i As Integer

            Dim smd As New MySqlCommand

            Dim cmd As New MySqlCommand
            Dim rd As MySqlDataReader

            Dim quer3, ch As String

            For i = 0 To listview1.Items.Count - 1

                ' Header values come from the form boxes and line values from the row columns: 5
                ' goes to vat, 6 to lotno and 7 to orderno. sno is always written as 0.
                quer3 = "insert into purchasematerial( dat,invoice, name,address,material,submaterial,quantity,rate,total,chno,lotno,vat,dyrname,orderno,dchno,type,sno) values(@dat,@invoice,@name,@address,@material,@submaterial,@quantity,@rate,@total,@chno,@lotno,@vat,@dyrname,@orderno,@dchno,@type,0)"

                smd1 = New MySqlCommand(quer3, con)
                smd1.Parameters.AddWithValue("@dat", cmbdate.Text)
                smd1.Parameters.AddWithValue("@invoice", txtinvno.Text)
                smd1.Parameters.AddWithValue("@name", txtid.Text)
                smd1.Parameters.AddWithValue("@address", txtaddr.Text)
                smd1.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                smd1.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                smd1.Parameters.AddWithValue("@quantity", listview1.Items(i).SubItems(2).Text)
                smd1.Parameters.AddWithValue("@rate", listview1.Items(i).SubItems(3).Text)
                smd1.Parameters.AddWithValue("@total", listview1.Items(i).SubItems(4).Text)
                smd1.Parameters.AddWithValue("@chno", txtchallan.Text)
                smd1.Parameters.AddWithValue("@lotno", listview1.Items(i).SubItems(6).Text)
                smd1.Parameters.AddWithValue("@vat", listview1.Items(i).SubItems(5).Text)
                smd1.Parameters.AddWithValue("@dyrname", cmbdyrname.Text)
                smd1.Parameters.AddWithValue("@orderno", listview1.Items(i).SubItems(7).Text)
                smd1.Parameters.AddWithValue("@dchno", cmbstt.Text)
                smd1.Parameters.AddWithValue("@type", cmbtype.Text)
                ' All values are sent as text, so the server converts them to the column types.
                smd1.ExecuteNonQuery()

                ch = "p"
                Dim k As Decimal = 0.0

                ' The stock total in materials is keyed by material plus submaterial, without the
                ' lot.
                Dim quer As String = "select quantity from materials where material=@material and submaterial=@submaterial"
                smd = New MySqlCommand(quer, con)
                smd.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                smd.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)

                rd = smd.ExecuteReader()

                Try
                    Dim qnt As Decimal

                    ' If no materials row exists, Read returns False and GetString throws. The
                    ' Catch only closes the reader, so no materials row is created, unlike the
                    ' materials2 branch below.
                    rd.Read()
                    ' The text value is converted to Decimal on assignment.
                    qnt = rd.GetString(0)
                    rd.Close()

                    ' Example: buying 5.5 with 20 in stock stores 25.5.
                    Dim final As Decimal = (listview1.Items(i).SubItems(2).Text * 1) + (qnt * 1)
                    Dim quer1 As String = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                    cmd = New MySqlCommand(quer1, con)
                    cmd.Parameters.AddWithValue("@quantity", CStr(final))
                    cmd.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                    cmd.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    rd.Close()
                End Try

                ' materials2 holds quantity per lot, keyed by material, submaterial and lotno.
                Dim quer5 As String = "select distinct(quantity) from materials2 where material=@material and submaterial=@submaterial and lotno=@lotno"
                smd = New MySqlCommand(quer5, con)
                smd.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                smd.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                smd.Parameters.AddWithValue("@lotno", listview1.Items(i).SubItems(6).Text)

                rd = smd.ExecuteReader()

                Try
                    Dim qnt1 As Decimal

                    rd.Read()
                    ' A missing lot row makes GetString throw, which sends control to the Catch
                    ' that inserts the lot.
                    qnt1 = rd.GetString(0)
                    rd.Close()

                    Dim final As Decimal = (listview1.Items(i).SubItems(2).Text * 1) + (qnt1 * 1)
                    Dim quer6 As String = "update materials2 set quantity=@quantity where material=@material and submaterial=@submaterial and lotno=@lotno"
                    cmd = New MySqlCommand(quer6, con)
                    cmd.Parameters.AddWithValue("@quantity", CStr(final))
                    cmd.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                    cmd.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@lotno", listview1.Items(i).SubItems(6).Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    rd.Close()
                    Dim quer1 As String = "insert into materials2 values(@material,@submaterial,@lotno,@quantity,0,0,'" & 0 & "')"
                    cmd = New MySqlCommand(quer1, con)
                    cmd.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                    cmd.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@lotno", listview1.Items(i).SubItems(6).Text)
                    cmd.Parameters.AddWithValue("@quantity", listview1.Items(i).SubItems(2).Text)
                    cmd.ExecuteNonQuery()

                End Try

            Next

            ' The list is cleared next, so the row count goes back to zero with it.
            q = 0

            MsgBox("Data saved sucessfully", MsgBoxStyle.Information, "Saved")
            listview1.Items.Clear()
        End If
    End Function

    ''' <summary>
    ''' check returns True when a required field is empty, and that stops the save. set_next_challan
    ''' still runs after save_Data's empty-list message.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' After a save, set_next_challan proposes the next challan number.
        If (check()) Then Exit Sub
        save_Data()

        set_next_challan()
    End Sub
    ''' <summary>
    ''' Name is tested before challan, so only one message appears at a time. When both are filled,
    ''' nothing is returned and the Boolean default False lets the save go ahead.
    ''' </summary>
    Public Function check() As Boolean

        If (txtid.Text = "") Then
            MsgBox("Name Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Return True

        ElseIf txtchallan.Text = "" Then
            MsgBox("Challan Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Return True

        Else

        End If


    End Function

    Private Sub txtqnty_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.DoubleClick

    End Sub


    ''' <summary>
    ''' Enter moves focus along a fixed chain: txtid, txtaddr, cmbmaterial, cmbsubmat, cmblot,
    ''' txtqnty, txtrate. Separate chains run txtchallan to txtinvno to cmbosno, and cmbtype to
    ''' cmblot.
    ''' </summary>
    Private Sub txtqnty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Only letters are swallowed, so digits, '.', '-' and control keys such as Backspace still
    ''' pass.
    ''' </summary>
    Private Sub txtqnty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If

    End Sub

    Private Sub txtrate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Same letter filter as the quantity and rate boxes. The empty-text test that follows has no
    ''' body.
    ''' </summary>
    Private Sub txtgst_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtgst.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If

        If txtgst.Text = Nothing Then

        End If
    End Sub

    Private Sub cmbtype_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtype.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmblot.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the four listed units are copied into lbltype. Any other text leaves the label as it
    ''' was.
    ''' </summary>
    Private Sub cmbtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtype.SelectedIndexChanged
        If cmbtype.Text = "Kg." Then
            lbltype.Text = cmbtype.Text
        ElseIf cmbtype.Text = "Pcs." Then
            lbltype.Text = cmbtype.Text
        ElseIf cmbtype.Text = "Ltr." Then
            lbltype.Text = cmbtype.Text
        ElseIf cmbtype.Text = "Mtr." Then
            lbltype.Text = cmbtype.Text
        Else
        End If

    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so Focus runs only after the edit dialog has closed.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim ep As New Editpurchasematerials()
        ep.ShowDialog()
        ep.Focus()
    End Sub
    ''' <summary>
    ''' lastChno keeps the chno of the last row read, and the query has no ORDER BY. Example: if the
    ''' last value read is 41, the box shows 42. An empty table gives 1, and a non-numeric chno
    ''' blanks the box.
    ''' </summary>
    Public Function set_next_challan()
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader = Nothing
        Dim qrystr = "select chno from purchasematerial"
        cmd = New MySqlCommand(qrystr, con)
        Dim lastChno As Integer = 0

        Try
            rdr = cmd.ExecuteReader()
            While rdr.Read()
                ' GetValue returns an object that is converted to Integer here. A null or
                ' non-numeric chno throws into the Catch.
                lastChno = rdr.GetValue(0)
                txtchallan.AutoCompleteCustomSource.Add(0)
            End While
            rdr.Close()
            txtchallan.Text = lastChno + 1
        Catch ex As Exception
            txtchallan.Text = ""
        Finally
            ' rdr is still Nothing when ExecuteReader failed, and it may already be closed. The
            ' inner Try absorbs both cases.
            Try
                rdr.Close()
            Catch ex As Exception
            End Try
        End Try

    End Function

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Recomputes the line total with the same formula when the tab order of the GST box changes.
    ''' </summary>
    Private Sub txtgst_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgst.TabIndexChanged
        Try
            Dim qnty As New Decimal(txtqnty.Text * 1)
            Dim rate As New Decimal(txtrate.Text * 1)
            total = qnty * rate
            vatamount = Convert.ToDouble(total) * txtgst.Text / 100

            total = total + vatamount

            lbltotalrate.Text = total
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtgst_TabStopChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgst.TabStopChanged
        Try
            Dim qnty As New Decimal(txtqnty.Text * 1)
            Dim rate As New Decimal(txtrate.Text * 1)
            total = qnty * rate
            vatamount = Convert.ToDouble(total) * txtgst.Text / 100

            total = total + vatamount

            lbltotalrate.Text = total
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ad1 is cleared before load_data runs. The ListView2 selection handler sets it back to True
    ''' when a row is picked.
    ''' </summary>
    Private Sub cmbosno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbosno.KeyDown
        If e.KeyCode = Keys.Enter Then
            ad1 = False
            ListView2.Focus()
            load_data()
        End If

    End Sub

    Private Sub cmbosno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbosno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus to the submaterial box and reloads its items with the distinct
    ''' submaterials of the typed material. Items are cleared first, but the autocomplete list is
    ''' only added to, so it keeps names from earlier lookups.
    ''' </summary>
    Private Sub cmbmaterial_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsubmat.Focus()
            Try

                Dim str As String = "select distinct submaterial from materials where material=@material"
                Dim com As New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@material", cmbmaterial.Text)
                Dim rd As MySqlDataReader = com.ExecuteReader()
                cmbsubmat.Items.Clear()
                While rd.Read()

                    cmbsubmat.Items.Add(rd.GetString(0))
                    cmbsubmat.AutoCompleteCustomSource.Add(rd.GetString(0))


                End While

                rd.Close()

            Catch ex As Exception
            End Try

        End If

    End Sub

    Private Sub cmbmaterial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmaterial.LostFocus

    End Sub

    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged


    End Sub

    Private Sub txtaddr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtaddr.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmaterial.Focus()
        End If
    End Sub

    Private Sub txtaddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtaddr.TextChanged

    End Sub

    ''' <summary>
    ''' This has no Handles clause. The handler bound here by Handles is txtid_KeyDown_1 below.
    ''' </summary>
    Private Sub txtid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtaddr.Focus()
        End If
    End Sub

    Private Sub txtid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtchallan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtchallan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtinvno.Focus()
        End If
    End Sub

    Private Sub txtchallan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtchallan.TextChanged

    End Sub

    Private Sub txtinvno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtinvno.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbosno.Focus()
        End If
    End Sub

    Private Sub txtinvno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtinvno.TextChanged

    End Sub

    Private Sub cmbsubmat_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmat.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmblot.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Picking a submaterial hands control to lod_ratGstItm.
    ''' </summary>
    Private Sub cmbsubmat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmat.SelectedIndexChanged
        lod_ratGstItm()
    End Sub

    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged

    End Sub

    Private Sub cmblot_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmblot.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqnty.Focus()
        End If
    End Sub

    Private Sub cmblot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblot.SelectedIndexChanged

    End Sub

    Private Sub btnremove_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btnremove.DragDrop

    End Sub

    Private Sub btnremove_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles btnremove.GiveFeedback

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim fb As New Material_Purchase_and_Issue_Report()
        fb.ShowDialog()
        fb.Focus()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim pord As New material_ordr_agnst_req()
        pord.ShowDialog()
        pord.Focus()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim prtrpt As New PurchaseMaterialReport()
        prtrpt.ShowDialog()
        prtrpt.Focus()
    End Sub

    ''' <summary>
    ''' An empty box is refused before the panel is hidden. The text is converted to the Integer
    ''' parameter, so "12.5" becomes 12 and letters throw.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            If TextBox1.Text = "" Then
                MsgBox("Quantity Can Not Be Null")
                Exit Sub
            End If
            Panel4.Visible = False
            lod_qnty_less100(TextBox1.Text)

        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Double-clicking the list shows Panel4 again so a new threshold can be entered.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick

        Panel4.Visible = True

    End Sub


    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim pord As New purchase_mat_bill()
        pord.ShowDialog()
        pord.Focus()

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' There is no Handles clause here, and the handler reads ListView2. The empty loop leaves the
    ''' local indx on the last selected index, or 0 when nothing is selected. This mapping takes
    ''' quantity from column 0 and material from column 1.
    ''' </summary>
    Private Sub ListView3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim indx As Integer
        Dim indexs As ListView.SelectedIndexCollection = ListView2.SelectedIndices


        For Each indx In indexs

        Next

        txtqnty.Text = ListView2.Items(indx).SubItems(0).Text
        cmbmaterial.Text = ListView2.Items(indx).SubItems(1).Text
        cmbsubmat.Text = ListView2.Items(indx).SubItems(2).Text
        cmblot.Text = ListView2.Items(indx).SubItems(3).Text


    End Sub

    ''' <summary>
    ''' The material lists are refreshed only after the modal Creatematerial dialog has closed.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim cm As New Creatematerial()
        cm.ShowDialog()
        cm.Focus()
        show_Sub_material()
        show_material()
    End Sub

    Private Sub txtid_KeyDown_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtid.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtaddr.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the contractor whose cid equals txtid's text and writes the street into txtaddr.
    ''' With several rows the last street wins. With no row, or on any failure, the address box is
    ''' left unchanged.
    ''' </summary>
    Public Function lodaddrs()
        Dim rd As MySqlDataReader = Nothing
        Try
            Dim smd As MySqlCommand
            Dim str1 As String = "select street,country from contractor where cid=@cid"
            smd = New MySqlCommand(str1, con)
            smd.Parameters.AddWithValue("@cid", txtid.Text)
            rd = smd.ExecuteReader()
            While rd.Read
                txtaddr.Text = rd.GetString(0)
            End While
            rd.Close()
        Catch ex As Exception
            If rd IsNot Nothing Then rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Picking a name loads its address first, then calls lodnmslp.
    ''' </summary>
    Private Sub txtid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtid.SelectedIndexChanged
        lodaddrs()
        lodnmslp()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim cst As New Contractor()
        cst.ShowDialog()
        cst.Focus()
    End Sub


    Private Sub ListView2_MarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.MarginChanged

    End Sub

    ''' <summary>
    ''' This layout differs from lod_qnty_less100. Columns 0 minus 1 give the quantity, 2 and 3 the
    ''' material and submaterial, 4 the order number, 5 the id and 6 cmbosno. Example: 120 and 45.5
    ''' give 74.500. With no selection indx stays 0, and an empty list throws into the outer Catch.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

        Try
            Dim indx As Integer
            Dim qnty As Decimal = 0.0

            Dim indexs As ListView.SelectedIndexCollection = ListView2.SelectedIndices


            For Each indx In indexs

            Next


            cmbmaterial.Text = ListView2.Items(indx).SubItems(2).Text
            cmbsubmat.Text = ListView2.Items(indx).SubItems(3).Text

            qnty = ListView2.Items(indx).SubItems(0).Text - ListView2.Items(indx).SubItems(1).Text
            txtqnty.Text = Format(qnty, "0.000")
            ' Each optional column gets its own Try, so a row with fewer columns still fills the
            ' fields before it.
            Try
                txtid.Text = ListView2.Items(indx).SubItems(5).Text

            Catch ex As Exception

            End Try
            Try
                cmbosno.Text = ListView2.Items(indx).SubItems(6).Text
            Catch ex As Exception

            End Try
            Try
                cmbOrdno.Text = ListView2.Items(indx).SubItems(4).Text
            Catch ex As Exception

            End Try

            ' Marks that the fields came from a ListView2 row before lod_ratGst runs, and
            ' cmbosno's Enter handler clears it again.
            ad1 = True


            lod_ratGst()


        Catch ex As Exception

        End Try
    End Sub

End Class
