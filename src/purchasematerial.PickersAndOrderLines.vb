' Fills the purchase form's pickers from the database and builds the list of received material
' lines. On load, the show_ routines reset their controls and refill them with distinct column
' values from queries over the shared connection con; query errors are swallowed, so the form
' still opens with empty lists. Picking an order slip loads unit, rate and GST, first from
' materials and then from the placed order. add_List copies the entered fields into listview1 and
' drops the selected pending line from ListView2. Check boxes preset opening-stock values and keep
' the two area units apart.
Imports MySql.Data.MySqlClient
Partial Public Class purchasematerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pickers are filled before set_next_challan runs, and Panel4 starts hidden.
    ''' </summary>
    Private Sub purchasematerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call show_Sub_material()
        Call show_material()
        Call show_orderno()
        Call show_name()
        Call show_address()
        Call show_lotno()
        Call show_dyrname()
        Call set_next_challan()
        Panel4.Visible = False
    End Sub
    ''' <summary>
    ''' Lists every contractor id whatever its type and does not clear txtid first, so ids already
    ''' in the list stay and new ones are added after them.
    ''' </summary>
    Function aoto_id()
        Dim sql1 As String = "select distinct(cid) from contractor order by cid "
        Dim cmd As New MySqlCommand(sql1, con)
        Dim ds1 As MySqlDataReader = cmd.ExecuteReader()
        While ds1.Read
            txtid.Items.Add(ds1.GetString(0))
            txtid.AutoCompleteCustomSource.Add(ds1.GetString(0))
        End While
        ds1.Close()
    End Function

    Public Function show_dyrname() As Boolean
        ' Only Items is cleared; AutoCompleteCustomSource keeps earlier entries, so each call adds
        ' the names to it again.
        cmbdyrname.Items.Clear()
        ' On any query failure the empty catch leaves the list empty and shows no message.
        Try
            Dim sql As String
            sql = "select  distinct(dyrname) from dyngissu"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            Using dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()
                cmbdyrname.Items.Add(dr.GetString(0))
                cmbdyrname.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Lot numbers come from earlier purchases, so a lot already received can be picked again for a
    ''' new line.
    ''' </summary>
    Public Function show_lotno() As Boolean
        cmblot.Items.Clear()
        Try
            Dim sql As String
            sql = "select  distinct(lotno) from purchasematerial"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()

                cmblot.Items.Add(dr.GetString(0))
                cmblot.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        End Try
    End Function
    Public Function show_address() As Boolean

        ' txtaddr gets no item list; only its text is reset, and the remarks1 values from placed
        ' orders feed its autocomplete.
        txtaddr.Text = ""

        Try
            Dim sql As String
            sql = "select  distinct(remarks1) from placematorder"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            Using dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()
                txtaddr.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
            End Using
        Catch ex As Exception
        End Try
    End Function
    Public Function show_name() As Boolean


        txtid.Text = ""
        txtid.Items.Clear()
        Try
            ' Only contractors whose type equals this exact string are offered as suppliers,
            ' sorted by cid.
            Dim supplierType As String = "Yarn Supplier"
            Dim sql As String
            sql = "select distinct(cid) from contractor where type = @type order by cid"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            ds.Parameters.AddWithValue("@type", supplierType)
            Dim dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()

                txtid.Items.Add(dr.GetString(0))
                txtid.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While

            dr.Close()

        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' The order sheet picked here is what load_data reads from cmbosno.Text to find pending order
    ''' lines.
    ''' </summary>
    Public Function show_orderno() As Boolean
        cmbosno.Items.Clear()
        Try

            Dim sql As String
            sql = "select  distinct(osno) from ordersheet"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()
                cmbosno.Items.Add(dr.GetString(0))
                cmbosno.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Materials and sub materials are listed separately, so the sub material picker is not
    ''' narrowed to the chosen material; lod_ratGstItm finds a rate only when the pair matches a
    ''' materials row.
    ''' </summary>
    Public Function show_material() As Boolean

        cmbmaterial.Items.Clear()
        Try
            Dim sql As String
            sql = "select  distinct (material) from materials"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()
                cmbmaterial.Items.Add(dr.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While

            dr.Close()

        Catch ex As Exception
        End Try
    End Function

    Public Function show_Sub_material() As Boolean
        cmbsubmat.Items.Clear()
        Try
            Dim sql As String
            sql = "select  distinct (submaterial) from materials"
            Dim ds As MySqlCommand = New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader = ds.ExecuteReader
            While dr.Read()
                cmbsubmat.Items.Add(dr.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While

            dr.Close()

        Catch ex As Exception
        End Try
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click

        TORVAVIK.components.FadeClose(Me)
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        ' Enter steps focus through the entry fields: rate to GST here, order slip to material,
        ' and state to the Add button.
        If e.KeyCode = Keys.Enter Then
            txtgst.Focus()
        End If
    End Sub

    Private Sub txtrate_TextChanged(sender As Object, e As EventArgs) Handles txtrate.TextChanged

    End Sub


    Function add_List() As Boolean
        ' Material, sub material, quantity, challan, supplier, invoice, rate, GST and unit are
        ' required; lot, order sheet and slip may be blank. Quantity is compared as text, so only
        ' "0", "0.0" and "0.00" are refused, and "0.000" passes.
        If cmbmaterial.Text = Nothing Or txtqnty.Text = Nothing Or txtqnty.Text = "0" Or txtqnty.Text = "0.0" Or txtqnty.Text = "0.00" Or cmbsubmat.Text = Nothing Or txtchallan.Text = Nothing Or txtid.Text = Nothing Or txtinvno.Text = Nothing Or txtrate.Text = Nothing Or txtgst.Text = Nothing Or cmbtype.Text = Nothing Then
            MsgBox("Please enter proper field values", MsgBoxStyle.Information, "Blank fields")
        Else
            ' Each new row holds, in order: material, sub material, quantity, rate, total, GST,
            ' lot, order sheet and order slip.
            Me.listview1.Items.Add(cmbmaterial.Text)

            Me.listview1.Items(q).SubItems.Add(cmbsubmat.Text)
            Me.listview1.Items(q).SubItems.Add(txtqnty.Text)
            Me.listview1.Items(q).SubItems.Add(txtrate.Text)
            Me.listview1.Items(q).SubItems.Add(total)
            Me.listview1.Items(q).SubItems.Add(txtgst.Text)
            Me.listview1.Items(q).SubItems.Add(cmblot.Text)
            Me.listview1.Items(q).SubItems.Add(cmbosno.Text)
            Me.listview1.Items(q).SubItems.Add(cmbOrdno.Text)
            q = q + 1
            Dim lastIndex As Integer
            ' After this loop lastIndex holds the last selected index, so only one row of
            ' ListView2 is removed.
            Dim selected As ListView.SelectedIndexCollection = ListView2.SelectedIndices
            For Each lastIndex In selected
            Next
            Try
                ' The selected pending line leaves ListView2 once it is entered; any error from
                ' the removal is ignored.
                If selected.Count > 0 Then ListView2.Items.RemoveAt(lastIndex)
            Catch ex As Exception
            End Try

            ' Only quantity and rate are cleared, so supplier, challan and invoice carry over to
            ' the next line of the same challan.
            txtqnty.Text = ""
            txtrate.Text = ""
        End If


    End Function

    ''' <summary>
    ''' Lists the material order lines placed against the order sheet in cmbosno (placematorder)
    ''' that are not yet fully received from their supplier: 0 ordered, 1 received, 2 material
    ''' (the order's category), 3 sub material (the order's item), 4 order slip, 5 supplier, 6
    ''' order sheet.
    ''' </summary>
    Function load_data()
        ListView2.Items.Clear()
        Try
            ' Ordered quantity is summed for each slip, supplier, sheet, category and item. The
            ' subquery totals purchasematerial rows with the same sheet, supplier and item, where
            ' placed category maps to material and placed item to sub material; it ignores slip,
            ' so receipts are not split by slip. For example, 100 ordered and 40 received shows
            ' 100.000 and 40.000, while 100 received fails the HAVING test and the line
            ' disappears.
            Dim sql As String = "select sum(p.qunatity), (select ifnull(sum(m.quantity),0) from purchasematerial m where m.orderno=p.osno and m.name=p.id and m.material=p.categery and m.submaterial=p.material) as rec, p.categery, p.material, p.slipno, p.id, p.osno from placematorder p where p.osno=@osno group by p.slipno, p.id, p.osno, p.categery, p.material having sum(p.qunatity) > rec order by p.slipno"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                ' Both quantities are shown with three decimals.
                Dim itm As ListViewItem = ListView2.Items.Add(Format(dr.GetDecimal(0), "0.000"))
                itm.SubItems.Add(Format(dr.GetDecimal(1), "0.000"))
                ' Columns 2 to 6 (category, item, slip, supplier, sheet) are read as text into the
                ' remaining sub items.
                For c As Integer = 2 To 6
                    itm.SubItems.Add(dr.GetString(c))
                Next
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>Unit, rate and GST % of the item from materials (Kg., 0, 0 when the lookup fails).</summary>
    Function lod_ratGstItm()
        Dim dr As MySqlDataReader = Nothing
        Try
            ' If several rows match, the last one read wins; if none match, the three fields keep
            ' whatever they held.
            Dim cmd As New MySqlCommand("select type,purrate,gst from materials where material=@material and submaterial=@submaterial", con)
            cmd.Parameters.AddWithValue("@material", cmbmaterial.Text)
            cmd.Parameters.AddWithValue("@submaterial", cmbsubmat.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                cmbtype.Text = dr.GetString(0)
                txtrate.Text = dr.GetString(1)
                txtgst.Text = dr.GetString(2)
            End While
            dr.Close()
        Catch ex As Exception
            ' Only a failed query or read sets these defaults; the numbers are assigned as text
            ' "0".
            cmbtype.Text = "Kg."
            txtrate.Text = 0
            txtgst.Text = 0
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>For a picked order line: the item's GST, then the unit and rate the order was placed at.</summary>
    Function lod_ratGst()
        ' The order matters: GST comes only from materials, then a matching placed order
        ' overwrites unit and rate. For example, a material rate of 50 with an order placed at 45
        ' leaves 45 in txtrate; with no matching order line the 50 stays.
        lod_ratGstItm()
        Try
            Dim cmd As New MySqlCommand("select type,rate from placematorder where slipno=@slipno and categery=@material and material=@submaterial", con)
            cmd.Parameters.AddWithValue("@slipno", cmbOrdno.Text)
            cmd.Parameters.AddWithValue("@material", cmbmaterial.Text)
            cmd.Parameters.AddWithValue("@submaterial", cmbsubmat.Text)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                cmbtype.Text = dr.GetString(0)
                txtrate.Text = dr.GetString(1)
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>Fills cmbOrdno with the material order slips placed with the supplier in txtid.</summary>
    Public Function lodnmslp()
        cmbOrdno.Items.Clear()
        ' The autocomplete list is cleared here as well as Items, so slips from a previously
        ' chosen supplier do not linger.
        cmbOrdno.AutoCompleteCustomSource.Clear()
        Try
            ' Slips are filtered by the supplier text in txtid, so this gives no slips until a
            ' supplier is entered.
            Dim cmd As New MySqlCommand("select distinct(slipno) from placematorder where id=@id order by slipno", con)
            cmd.Parameters.AddWithValue("@id", txtid.Text)
            Dim reader As MySqlDataReader = cmd.ExecuteReader
            Do While reader.Read
                cmbOrdno.Items.Add(reader.GetString(0))
                cmbOrdno.AutoCompleteCustomSource.Add(reader.GetString(0))
            Loop
            reader.Close()
        Catch ex As Exception
        End Try
    End Function

    Private Sub cmbOrdno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOrdno.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmaterial.Focus()
        End If
    End Sub

    ''' <summary>A picked order slip brings the unit and rate the item was ordered at.</summary>
    Private Sub cmbOrdno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrdno.SelectedIndexChanged
        ' Runs only when a slip is selected from the list; typing a slip without selecting it does
        ' not load unit and rate.
        lod_ratGst()
    End Sub

    Private Sub cmbstt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbstt.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub cmbstt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstt.SelectedIndexChanged
        ' Choosing a state from the list moves focus straight to the Add button.
        btnadd.Focus()
    End Sub

    ''' <summary>
    ''' Opening stock entry (as in Purchasecarpet): challan 0, IPO "OPN STK", 01/04/2023, supplier
    ''' "OPENING STOCK", locked; unticking clears them and unlocks.
    ''' </summary>
    Private Sub Chkopnstk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkopnstk.CheckedChanged
        ' The date box is not disabled here, though the unticked branch re-enables it.
        If Chkopnstk.Checked = True Then
            txtchallan.Text = "0"
            cmbosno.Text = "OPN STK"
            cmbdate.Text = "01/04/2023"
            txtid.Text = "OPENING STOCK"
            txtchallan.Enabled = False
            cmbosno.Enabled = False
            txtid.Enabled = False
        Else
            txtchallan.Text = ""
            cmbosno.Text = ""
            ' Today's date is turned into text with the current culture's date format.
            cmbdate.Text = CStr(System.DateTime.Today)
            txtid.Text = ""
            txtchallan.Enabled = True
            cmbosno.Enabled = True
            cmbdate.Enabled = True
            txtid.Enabled = True
        End If
    End Sub

    ''' <summary>All Sq.Mtr / All Sq.Yd: ticking one clears the other (as in Issuematerial2).</summary>
    Private Sub ChkalMtr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkalMtr.CheckedChanged
        ' Unticking one box leaves the other unticked, so both may be off. Clearing the other box
        ' raises its handler, but its Checked test stops the pair from looping.
        If ChkalMtr.Checked = True Then
            chkalYd.Checked = False
        End If
    End Sub

    Private Sub chkalYd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkalYd.CheckedChanged
        If chkalYd.Checked = True Then
            ChkalMtr.Checked = False
        End If
    End Sub

End Class
